/*
 * Reads and writes machine-wide sign-in screen settings in HKEY_LOCAL_MACHINE, plus a custom
 * background file in the Windows oobe\info\backgrounds folder. The background path runs through
 * CheckIfExists, which ensures the folders and the OEMBackground value exist. SetLogonImage then
 * stores a resized copy of the chosen image and sets the flag that GetCurrentLogonImage reads
 * back, and RestoreLogonImage only clears that flag. The remaining members are independent get/set
 * pairs over single DWORD or string values under the Policies\System and LogonUI keys, each
 * converting between a bool or enum and the stored number. Each call opens its key afresh, and
 * writes to HKLM and System32 need an elevated process.
 */
using System;
using Microsoft.Win32;
using System.IO;
using System.Drawing;
using Windows_7_Logon_Screen_Editor_Ultimate.Classes;
using Windows_7_Logon_Screen_Editor_Ultimate.Properties;

namespace Registery
{
    class Registery
    {
        /// <summary>
        /// Produces the resized image stream that SetLogonImage copies into the background file.
        /// </summary>
        private ResizeImage resi = new ResizeImage();
        /// <summary>
        /// Fixed path of the custom background. It is built from the machine-level windir variable,
        /// so it points at the Windows folder regardless of the current user's environment block.
        /// </summary>
        private string Systemimagelocation = Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine) + @"\system32\oobe\info\backgrounds\backgroundDefault.jpg";
        #region Private Functions

        /// <summary>
        /// Precondition step for the background methods: it creates the info folder and then its
        /// backgrounds child if either is missing. It also writes OEMBackground=0 when that value
        /// is absent, so later reads always see a defined number.
        /// </summary>
        private void CheckIfExists()
        {
            #region Creates Dictionarys if they dosent exist
            if (!Directory.Exists(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine) + @"\system32\oobe\info"))
            {
                Directory.CreateDirectory(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine) + @"\system32\oobe\info");
            }
            if (!Directory.Exists(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine) + @"\system32\oobe\info\backgrounds"))
            {
                Directory.CreateDirectory(Environment.GetEnvironmentVariable("windir", EnvironmentVariableTarget.Machine) + @"\system32\oobe\info\backgrounds");
            }
            #endregion Creates Dictionarys if they dosent exist

            #region set Registery keys to their default value if something is wrong
            RegistryKey backgroundroot = null;
            // Opened writable because the method may need to add the OEMBackground value.
            backgroundroot = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Authentication\\LogonUI\\Background", true);
            if (backgroundroot.GetValue("OEMBackground") == null)
            {
                backgroundroot.SetValue("OEMBackground", 0, RegistryValueKind.DWord);
            }
            backgroundroot.Close();
            #endregion set Registery keys to their default value if something is wrong
        }
        #endregion Private Functions

        #region Public Functions

        /// <summary>
        /// Returns the stored background only when OEMBackground is 1 and the file exists and is
        /// non-empty. In every other case, including 0 or any unexpected number, it returns the
        /// built-in defaultBackground resource.
        /// </summary>
        public Image GetCurrentLogonImage()
        {
            CheckIfExists();
            RegistryKey backgroundroot = null;
            int backgroundStat;
            backgroundroot = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Authentication\\LogonUI\\Background", true);
            // Convert.ToInt16 unboxes the DWORD; the value is present because CheckIfExists ran
            // first.
            backgroundStat = Convert.ToInt16(backgroundroot.GetValue("OEMBackground"));
            backgroundroot.Close();

            if (backgroundStat == 1)
            {
                if (File.Exists(Systemimagelocation))
                {
                    FileStream File = new FileStream(Systemimagelocation, FileMode.Open, FileAccess.Read);
                    // A zero-length file is treated like a missing one, since Image.FromStream
                    // cannot decode an empty stream.
                    if (File.Length == 0)
                    {
                        File.Close();
                        return Resources.defaultBackground;
                    }
                    else
                    {
                        // The image is decoded from a copy in memory, which it keeps, so the file
                        // can be closed first, even when the decoding fails.
                        MemoryStream memory = new MemoryStream();
                        File.CopyTo(memory);
                        File.Close();
                        Image image = Image.FromStream(memory);
                        return image;
                    }
                }
                else
                {
                    return Resources.defaultBackground;
                }
            }
            else if (backgroundStat == 0)
            {
                return Resources.defaultBackground;
            }
            else
            {
                return Resources.defaultBackground;
            }
        }

        /// <summary>
        /// Turns the custom background on by setting OEMBackground to 1, then replaces
        /// backgroundDefault.jpg with the ResizeImage output for the given source file. The flag is
        /// written before the image.
        /// </summary>
        public void SetLogonImage(string imageLocation)
        {
            CheckIfExists();
            RegistryKey root = null;

            root = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Authentication\\LogonUI\\Background", true);

            root.SetValue("OEMBackground", 1, RegistryValueKind.DWord);
            root.Close();

            // The old file is deleted first because OpenWrite opens without truncating. Writing a
            // smaller image over a larger one would otherwise leave the old file's trailing bytes
            // after the new data.
            if (File.Exists(Systemimagelocation))
            {
                System.IO.File.Delete(Systemimagelocation);
                FileStream File = System.IO.File.OpenWrite(Systemimagelocation);
                // The returned stream's whole contents are copied into the file with WriteTo;
                // Flush and Close then commit them to disk and release the handle, which Close
                // does also when the picture cannot be read.
                try
                {
                    resi.resizeImageToPropperSizeAndSave(imageLocation).WriteTo(File);
                    File.Flush();
                }
                finally
                {
                    File.Close();
                }
            }
            else
            {
                FileStream File = System.IO.File.OpenWrite(Systemimagelocation);
                try
                {
                    resi.resizeImageToPropperSizeAndSave(imageLocation).WriteTo(File);
                    File.Flush();
                }
                finally
                {
                    File.Close();
                }
            }
        }

        /// <summary>
        /// Only clears the OEMBackground flag and leaves the image file on disk.
        /// GetCurrentLogonImage then returns the default resource, and setting the flag back to 1
        /// would show the old file again.
        /// </summary>
        public void RestoreLogonImage()
        {
            RegistryKey root = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Authentication\\LogonUI\\Background", true);
            root.SetValue("OEMBackground", 0, RegistryValueKind.DWord);
            root.Close();
        }

        /// <summary>
        /// Writes shutdownwithoutlogon as 1 for true and 0 for false under Policies\System;
        /// GetShutdownButtonStat reads it back.
        /// </summary>
        public void ShutdownButtonStat(bool Enabled)
        {
            if (Enabled == true)
            {
                RegistryKey root = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true);
                root.SetValue("shutdownwithoutlogon", 1, RegistryValueKind.DWord);
                root.Close();
            }
            else
            {
                RegistryKey root = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true);
                root.SetValue("shutdownwithoutlogon", 0, RegistryValueKind.DWord);
                root.Close();
            }
        }

        public bool GetShutdownButtonStat()
        {
            // A missing value defaults to 1 and is reported as enabled. The direct (int) cast
            // expects a DWORD, and any number other than 0 or 1 is reported as disabled.
            int ShutdownButtonStat = (int)Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("shutdownwithoutlogon", 1, RegistryValueOptions.None);
            if (ShutdownButtonStat == 0)
            {
                return false;
            }
            else if (ShutdownButtonStat == 1)
            {
                return true;
            }
            else
            {
                return false;
            }


        }

        /// <summary>
        /// The mapping is inverted because the stored value is DisableCAD: 0 means Ctrl+Alt+Del is
        /// required and returns true. 1, a missing value (default 1) or any other number returns
        /// false.
        /// </summary>
        public bool GetCtrlAltDelConfig()
        {
           int result = Convert.ToInt16(Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("DisableCAD", 1, RegistryValueOptions.None));
           if (result == 1)
            {
                return false;
            }
            else if (result == 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Mirror of GetCtrlAltDelConfig: true stores DisableCAD=0 and false stores 1.
        /// </summary>
        public void SetCtrlAltDelConfig(bool enabled)
        {
            if (enabled == true)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("DisableCAD", 0, RegistryValueKind.DWord);
            }
            else
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("DisableCAD", 1, RegistryValueKind.DWord);
            }
        }

        /// <summary>
        /// Also inverted, because the value is dontdisplaylastusername: true (show the account)
        /// writes 0 and false writes 1.
        /// </summary>
        public void SetShowAccount(bool enabled)
        {
            if(enabled == true)
            {
                RegistryKey root = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true);
                root.SetValue("dontdisplaylastusername", 0, RegistryValueKind.DWord);
                root.Close();
            }else
            {
                RegistryKey root = Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true);
                root.SetValue("dontdisplaylastusername", 1, RegistryValueKind.DWord);
                root.Close();
            }
        }

        public bool GetShowAccount()
        {
            if (Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("dontdisplaylastusername", 0, RegistryValueOptions.None) == null)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("dontdisplaylastusername", 0, RegistryValueKind.DWord);
            }
            // Only a stored 1 reads as hidden (false). A missing value defaults to 0, and 0 or any
            // other number reads as shown (true).
            int UserShowStat = Convert.ToInt16(Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("dontdisplaylastusername", 0, RegistryValueOptions.None));
            if (UserShowStat == 1)
            {
                return false;
            }
            else if (UserShowStat == 0)
            {
                return true;
            }
            else
            {
                return true;
            }
        }

        /// <summary>
        /// Writes UseOEMBackground as 1 or 0 under Policies\System. This is separate from the
        /// OEMBackground flag under LogonUI\Background that SetLogonImage and RestoreLogonImage
        /// change.
        /// </summary>
        public void SetKeepBackgroundAfterChangingTheme(bool enabled)
        {
            if (enabled == true)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("UseOEMBackground", 1, RegistryValueKind.DWord);
            }
            else
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("UseOEMBackground", 0, RegistryValueKind.DWord);
            }
        }

        public bool GetKeepBackgroundAfterChangingTheme()
        {
            // Only 1 reads as true. A missing value defaults to 0, and the (int) cast expects a
            // DWORD.
            int result = (int)Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("UseOEMBackground", 0, RegistryValueOptions.None);
            if (result == 1)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public string GetLegalNoticeCaption()
        {
            if(Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("legalnoticecaption", 0, RegistryValueOptions.None) == null)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("legalnoticecaption", 0, RegistryValueKind.String);
            }
            // Convert.ToString turns a missing value, returned as null here, into an empty string,
            // so callers always get a non-null caption.
            String result = Convert.ToString(Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("legalnoticecaption", null, RegistryValueOptions.None));
            return result;
        }

        public void SetLegalNoticeCaption(string title)
        {
            // Stored as a REG_SZ string; together with legalnoticetext it forms the notice dialog
            // shown before sign-in.
            Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("legalnoticecaption", title, RegistryValueKind.String);
        }

        public string GetLegalNoticeText()
        {
            if (Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("legalnoticetext", 0, RegistryValueOptions.None) == null)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("legalnoticetext", 0, RegistryValueKind.String);
            }
            // Same conversion as GetLegalNoticeCaption: a missing body comes back as an empty
            // string.
            String result = Convert.ToString(Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("legalnoticetext", null, RegistryValueOptions.None));
            return result;
        }

        public void SetLegalNoticeText(String text)
        {
             // Overwrites the notice body as a REG_SZ; the caption is kept separately under
             // legalnoticecaption.
             Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("legalnoticetext", text, RegistryValueKind.String);
        }

        public bool GetShowlastAccountinfo()
        {
            if (Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("DisplayLastLogonInfo", 0, RegistryValueOptions.None) == null)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).SetValue("DisplayLastLogonInfo", 0, RegistryValueKind.DWord);
            }
            // Only 1 reads as true. A missing value defaults to 0, and any other number also reads
            // as false.
            int ShowlastAccountinfoStat = Convert.ToInt16(Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", false).GetValue("DisplayLastLogonInfo", 0,RegistryValueOptions.None));
            if (ShowlastAccountinfoStat == 1)
            {
                return true;
            }
            else if (ShowlastAccountinfoStat == 0)
            {
                return false;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Stores DisplayLastLogonInfo as 1 for true and 0 for false, matching the reading in
        /// GetShowlastAccountinfo.
        /// </summary>
        public void SetShowlastAccountinfo(bool enabled)
        {
            if(enabled == true)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("DisplayLastLogonInfo", 1, RegistryValueKind.DWord);
            }
            else
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Policies\\System", true).SetValue("DisplayLastLogonInfo", 0, RegistryValueKind.DWord);
            }
        }
        /// <summary>
        /// Maps the enum to the LogonUI ButtonSet DWORD: type1 stores 2, type2 stores 0 and type3
        /// stores 1. GetshadowType applies the reverse mapping, so the enum order does not match
        /// the stored numbers.
        /// </summary>
        public void SetshadowType(Type style)
        {
            if (style == Type.type1)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Authentication\\LogonUI\\", true).SetValue("ButtonSet", 2, RegistryValueKind.DWord);
            }else if(style == Type.type2)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Authentication\\LogonUI\\", true).SetValue("ButtonSet", 0, RegistryValueKind.DWord);
            }else if(style == Type.type3)
            {
                Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Authentication\\LogonUI\\", true).SetValue("ButtonSet", 1, RegistryValueKind.DWord);
            }
        }

        public Type GetshadowType()
        {
            // A missing value defaults to 2, which maps to type1, and any unknown number also
            // yields type1. For example, a stored 1 returns type3.
            int result = (int)Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Authentication\\LogonUI\\", false).GetValue("ButtonSet", 2, RegistryValueOptions.None);
            if (result == 0)
            {
                return Type.type2;
            }
            else if (result == 1)
            {
                return Type.type3;
            }
            else if (result == 2)
            {
                return Type.type1;
            }
            else 
            {
                return Type.type1;
            }
        }
        #endregion Public Functions

        /// <summary>
        /// Button styles used by SetshadowType and GetshadowType; the stored numbers are assigned
        /// in those methods, not by enum position. Inside this class the name hides System.Type.
        /// </summary>
        public enum Type{
            type1,
            type2,
            type3
        };
    }
}
