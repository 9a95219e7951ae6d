// What the tests share: the registry (HKLM) of a Windows 7 machine and the program's per-user folder,
// both in a folder of the tests, and the ways to reach the program's forms and controls.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Windows_7_Logon_Screen_Editor_Ultimate.Tests
{
    static class Machine
    {
        // Written as Registery writes it: Mono keeps a key opened with a trailing \ apart from one without.
        public const string LogonUI = @"Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\";
        public const string Background = LogonUI + "Background";
        public const string Policies = @"Software\Microsoft\Windows\CurrentVersion\Policies\System";
        // Registery's file: windir is null under Mono, so its path starts at \system32.
        public const string BackgroundFile = @"\system32\oobe\info\backgrounds\backgroundDefault.jpg";
        static readonly string Root = Path.Combine(Path.GetTempPath(), "Windows_7_Logon_Screen_Editor_Ultimate.Tests." + Process.GetCurrentProcess().Id);
        // What the forms threw in the message loop, where Mono would end the application.
        static readonly List<Exception> Failures = new List<Exception>();
        public static readonly string UserFolder = Path.Combine(Root, "data", "Windows 7 Account Screen Editor");

        // Mono reads MONO_REGISTRY_PATH once, at the first use of the registry.
        static Machine()
        {
            Application.ThreadException += (s, e) => Failures.Add(e.Exception);
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Root, "registry"));
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Root, "data"));
        }

        // The keys the stand-in makes and no per-user folder; setUp gives the folder that the
        // first-use setup leaves: the shipped Config.dat and language files.
        public static void Prepare(bool setUp = true)
        {
            RegistryKey logonUI = Registry.LocalMachine.OpenSubKey(LogonUI, true);
            if (logonUI != null)
            {
                logonUI.DeleteValue("ButtonSet", false);
            }
            Registry.LocalMachine.DeleteSubKeyTree("Software", false);
            Registry.LocalMachine.CreateSubKey(Background).SetValue("OEMBackground", 0, RegistryValueKind.DWord);
            Registry.LocalMachine.CreateSubKey(Policies).Close();
            Registry.LocalMachine.CreateSubKey(@"Software\Microsoft\Windows NT\CurrentVersion").SetValue("ProductName", "Windows 7 Ultimate");
            if (Directory.Exists(Path.GetDirectoryName(UserFolder)))
            {
                Directory.Delete(Path.GetDirectoryName(UserFolder), true);
            }
            if (setUp)
            {
                Directory.CreateDirectory(Path.Combine(UserFolder, "Languages"));
                File.Copy(Shipped("Config.dat"), Path.Combine(UserFolder, "Config.dat"));
                foreach (string file in Directory.GetFiles(Shipped("Languages")))
                {
                    File.Copy(file, Path.Combine(UserFolder, "Languages", Path.GetFileName(file)));
                }
            }
        }

        public static string Shipped(string name)
        {
            return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name);
        }

        public static object Value(string key, string name)
        {
            return Registry.LocalMachine.OpenSubKey(key).GetValue(name);
        }

        public static void SetValue(string key, string name, int value)
        {
            Registry.LocalMachine.OpenSubKey(key, true).SetValue(name, value, RegistryValueKind.DWord);
        }

        // A JPEG far over 256 KB: reddish noise.
        public static string Noise()
        {
            string path = Path.Combine(Root, "noise.jpg");
            Bitmap bitmap = new Bitmap(1600, 1200, PixelFormat.Format24bppRgb);
            BitmapData data = bitmap.LockBits(new Rectangle(0, 0, 1600, 1200), ImageLockMode.WriteOnly, bitmap.PixelFormat);
            byte[] bytes = new byte[data.Stride * 1200];
            new Random(7).NextBytes(bytes);
            for (int i = 2; i < bytes.Length; i += 3)
            {
                bytes[i - 2] /= 4;
                bytes[i - 1] /= 4;
                bytes[i] = (byte)(192 + bytes[i] / 4);
            }
            Marshal.Copy(bytes, 0, data.Scan0, bytes.Length);
            bitmap.UnlockBits(data);
            bitmap.Save(path, ImageFormat.Jpeg);
            bitmap.Dispose();
            return path;
        }

        public static Main ShowMain()
        {
            Main main = new Main();
            main.Show();
            Application.DoEvents();
            return main;
        }

        public static T Find<T>(Control parent, string name) where T : Control
        {
            return (T)parent.Controls.Find(name, true)[0];
        }

        // A tool strip item of Main by name, drop-down items too.
        public static ToolStripItem Item(Form form, string name)
        {
            IEnumerable<ToolStripItem> items = form.Controls.Find("toolStrip1", true).Concat(form.Controls.Find("toolStrip2", true))
                .SelectMany(strip => ((ToolStrip)strip).Items.Cast<ToolStripItem>());
            items = items.Concat(items.OfType<ToolStripDropDownItem>().SelectMany(item => item.DropDownItems.Cast<ToolStripItem>()));
            return items.Single(item => item.Name == name);
        }

        public static void Click(Form form, string name)
        {
            Item(form, name).PerformClick();
            Application.DoEvents();
        }

        public static T Open<T>() where T : Form
        {
            return Application.OpenForms.OfType<T>().SingleOrDefault();
        }

        public static void CloseAll()
        {
            foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
            {
                form.Dispose();
            }
            if (Failures.Count > 0)
            {
                Exception failure = Failures[0];
                Failures.Clear();
                throw failure;
            }
        }

        // The preview as it is painted.
        public static Bitmap Preview(Main main)
        {
            Control preview = Find<Control>(main, "PreviewPanel");
            Bitmap bitmap = new Bitmap(preview.Width, preview.Height);
            preview.DrawToBitmap(bitmap, new Rectangle(Point.Empty, preview.Size));
            return bitmap;
        }
    }
}
