/*
 * Reads and rewrites the app's own preferences, stored as Key=Value lines in Config.dat under a
 * per-user local application data folder, and maps language names to abbreviations through the
 * .lef files in its Languages subfolder. Every getter opens the file, scans it line by line with a
 * do/while that reads before it peeks, and takes the text after the first '=' up to any second
 * one, so "Mode=Normal" yields "Normal". Every setter rebuilds the whole file in a string,
 * replacing only the matching line, then writes it back in one call. Calls share no state except
 * the folder path, so each getter sees whatever the last setter wrote.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Classes
{
    class Settingsclass
    {
        /// <summary>
        /// Root for every path below; LocalApplicationData is per user, so each Windows account
        /// keeps its own Config.dat and language files.
        /// </summary>
        string mainfolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + @"\Windows 7 Account Screen Editor";

        /// <summary>
        /// Maps a language name, which is a .lef file name without its extension, to the
        /// Abbreviation value inside that file, e.g. a line "Abbreviation=de" yields "de". Returns
        /// null when the file has no such line. This is the reverse of the file-name lookup in
        /// GetCurrentLanguage.
        /// </summary>
        public String GetLanguageAbbreviation(String language)
        {
            //load the language file and return its abbreviation
            string LanguageFile = mainfolder + @"\Languages\" + language + ".lef";
            System.IO.TextReader reader = new System.IO.StreamReader(LanguageFile);
            do
            {
                string line = reader.ReadLine();
                // StartsWith accepts any key that begins with Abbreviation, and the first such
                // line wins; the reader is closed before the early return so the file is not left
                // open.
                if (line.StartsWith("Abbreviation"))
                {
                    reader.Close();
                    return Regex.Split(line, "=")[1];
                }
            }
            while (reader.Peek() != -1);

            reader.Close();
            return null;
        }

        /// <summary>
        /// Works in two passes: it reads the stored abbreviation from Config.dat, then scans every
        /// .lef file in Languages for one whose Abbreviation equals it and returns that file's
        /// name. Returns null when no file matches.
        /// </summary>
        public String GetCurrentLanguage()
        {
            string CurrentLanguage = null;
            //read the current abbreviation from the config files
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);

            do
            {
                string line = ConfigReader.ReadLine();
                // There is no early exit here, so if several lines start with Language, the last
                // one read decides.
                if (line.StartsWith("Language"))
                {
                    CurrentLanguage = Regex.Split(line, "=")[1];
                }
            }
            while (ConfigReader.Peek() != -1);
            ConfigReader.Close();

            System.IO.DirectoryInfo LanguagesDir = new System.IO.DirectoryInfo(mainfolder + @"\Languages");

            System.IO.FileInfo[] LanguageFiles = LanguagesDir.GetFiles();

            foreach (System.IO.FileInfo file in LanguageFiles)
            {
                // Only .lef files are opened; other files in the folder are ignored.
                if (file.Extension == ".lef")
                {
                    System.IO.TextReader LanReader = new System.IO.StreamReader(file.FullName);
                    do
                    {
                        String line = LanReader.ReadLine();

                        if (line.StartsWith("Abbreviation"))
                        {
                            if (CurrentLanguage == Regex.Split(line, "=")[1])
                            {
                                LanReader.Close();
                                // Strips the four-character ".lef" extension, e.g. "German.lef"
                                // becomes "German".
                                return file.Name.Remove(file.Name.Length - 4, 4);
                            }
                        }
                    }
                    while (LanReader.Peek() != -1);
                    LanReader.Close();
                }
            }
            ConfigReader.Close();
            return null;
        }

        /// <summary>
        /// Copies every line of Config.dat unchanged except lines starting with Language, which
        /// become Language=&lt;argument&gt;. GetCurrentLanguage compares the stored value with the
        /// Abbreviation entries of the .lef files, so the argument is expected to be an
        /// abbreviation, not a file name. A Language line must already exist, because this method
        /// only replaces lines and never appends one.
        /// </summary>
        public void SetLanguage(string language)
        {
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            string FlushConfigFile = null;
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);
            do
            {
                String line = ConfigReader.ReadLine();
                if (line.StartsWith("Language"))
                {
                    // Every line is re-terminated with Environment.NewLine, so the rewritten file
                    // always ends with a newline.
                    FlushConfigFile = FlushConfigFile + "Language=" + language + Environment.NewLine;
                }
                else
                {
                    FlushConfigFile = FlushConfigFile + line + Environment.NewLine;
                }
            }
            while (ConfigReader.Peek() != -1);

            ConfigReader.Close();
            // The reader must be closed before WriteAllText replaces the file; with the reader
            // still open, the write would fail because the file is in use.
            System.IO.File.WriteAllText(ConfigFileLocation, FlushConfigFile);
        }

        /// <summary>
        /// Uses the same rewrite pattern as SetLanguage, but writes Mode=Normal or Mode=Advanced.
        /// The enum is spelled out as these exact strings because GetMode compares against them.
        /// </summary>
        public void SetMode(mode modus)
        {
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            string FlushConfigFile = null;
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);
            do
            {
                String line = ConfigReader.ReadLine();
                if (line.StartsWith("Mode"))
                {
                    if (modus == mode.normal)
                    {
                        FlushConfigFile = FlushConfigFile + "Mode=Normal" + Environment.NewLine;
                    }
                    else if (modus == mode.advanced)
                    {
                        FlushConfigFile = FlushConfigFile + "Mode=Advanced" + Environment.NewLine;
                    }
                }
                else
                {
                    FlushConfigFile = FlushConfigFile + line + Environment.NewLine;
                }
            }
            while (ConfigReader.Peek() != -1);

            ConfigReader.Close();
            System.IO.File.WriteAllText(ConfigFileLocation, FlushConfigFile);
        }

        /// <summary>
        /// Returns on the first Mode line whose value is exactly Normal or Advanced. A Mode line
        /// with any other value is skipped and the scan continues; if no line qualifies, the result
        /// is normal.
        /// </summary>
        public mode GetMode()
        {
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);
            do
            {
                String line = ConfigReader.ReadLine();

                if (line.StartsWith("Mode"))
                {
                    if (Regex.Split(line, "=")[1] == "Normal")
                    {
                        ConfigReader.Close();
                        return mode.normal;
                    }
                    else if (Regex.Split(line, "=")[1] == "Advanced")
                    {
                        ConfigReader.Close();
                        return mode.advanced;
                    }
                }
                
            }
            while (ConfigReader.Peek() != -1);

            ConfigReader.Close();
            return mode.normal;
        }

        /// <summary>
        /// Writes Notifications=True or Notifications=False. The capitalised spelling must match
        /// what GetShowNotifications compares against.
        /// </summary>
        public void SetShowNotifications(bool enabled)
        {
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            string FlushConfigFile = null;
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);
            do
            {
                String line = ConfigReader.ReadLine();
                if (line.StartsWith("Notifications"))
                {
                    if (enabled == true)
                    {
                        FlushConfigFile = FlushConfigFile + "Notifications=True" + Environment.NewLine;
                    }
                    else if(enabled == false)
                    {
                        FlushConfigFile = FlushConfigFile + "Notifications=False" + Environment.NewLine;
                    }
                }
                else
                {
                    FlushConfigFile = FlushConfigFile + line + Environment.NewLine;
                }
            }
            while (ConfigReader.Peek() != -1);

            ConfigReader.Close();
            System.IO.File.WriteAllText(ConfigFileLocation, FlushConfigFile);
        }

        /// <summary>
        /// Returns true unless a Notifications line holds exactly False, so a config without the
        /// key, or with any other value, leaves notifications on.
        /// </summary>
        public bool GetShowNotifications()
        {
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);
            do
            {
                String line = ConfigReader.ReadLine();

                if (line.StartsWith("Notifications"))
                {
                    if (Regex.Split(line, "=")[1] == "True")
                    {
                        ConfigReader.Close();
                        return true;
                    }
                    else if (Regex.Split(line, "=")[1] == "False")
                    {
                        ConfigReader.Close();
                        return false;
                    }
                }

            }
            while (ConfigReader.Peek() != -1);

            ConfigReader.Close();
            return true;
        }

        /// <summary>
        /// Toggles only the CustomImageQualityEnabled flag. The quality number itself lives under
        /// the separate CustomImageQuality key written by SetCustomImageQualityValue.
        /// </summary>
        public void SetCustomQuality(bool enabled)
        {
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            string FlushConfigFile = null;
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);
            do
            {
                String line = ConfigReader.ReadLine();
                // The prefix test cannot hit the numeric line, because "CustomImageQuality=80"
                // does not start with "CustomImageQualityEnabled".
                if (line.StartsWith("CustomImageQualityEnabled"))
                {
                    if (enabled == true)
                    {
                        FlushConfigFile = FlushConfigFile + "CustomImageQualityEnabled=True" + Environment.NewLine;
                    }
                    else if (enabled == false)
                    {
                        FlushConfigFile = FlushConfigFile + "CustomImageQualityEnabled=False" + Environment.NewLine;
                    }
                }
                else
                {
                    FlushConfigFile = FlushConfigFile + line + Environment.NewLine;
                }
            }
            while (ConfigReader.Peek() != -1);

            ConfigReader.Close();
            System.IO.File.WriteAllText(ConfigFileLocation, FlushConfigFile);
        }

        /// <summary>
        /// Follows the same pattern and defaults as GetShowNotifications: only an exact False turns
        /// the flag off, and a missing key reads as true.
        /// </summary>
        public bool GetCustomImageQuality()
        {
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);
            do
            {
                String line = ConfigReader.ReadLine();

                if (line.StartsWith("CustomImageQualityEnabled"))
                {
                    if (Regex.Split(line, "=")[1] == "True")
                    {
                        ConfigReader.Close();
                        return true;
                    }
                    else if (Regex.Split(line, "=")[1] == "False")
                    {
                        ConfigReader.Close();
                        return false;
                    }
                }

            }
            while (ConfigReader.Peek() != -1);

            ConfigReader.Close();
            return true;
        }

        /// <summary>
        /// Matches the exact key before '=' instead of using StartsWith. The prefix
        /// CustomImageQuality would also match the CustomImageQualityEnabled line and overwrite the
        /// flag; splitting "CustomImageQualityEnabled=True" gives the key
        /// "CustomImageQualityEnabled", which is not equal, so that line is copied unchanged.
        /// </summary>
        public void SetCustomImageQualityValue(int value)
        {
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            string FlushConfigFile = null;
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);
            do
            {
                String line = ConfigReader.ReadLine();
                if (Regex.Split(line, "=")[0] == "CustomImageQuality")
                {
                    FlushConfigFile = FlushConfigFile + "CustomImageQuality="+value + Environment.NewLine;
                }
                else
                {
                    FlushConfigFile = FlushConfigFile + line + Environment.NewLine;
                }
            }
            while (ConfigReader.Peek() != -1);

            ConfigReader.Close();
            System.IO.File.WriteAllText(ConfigFileLocation, FlushConfigFile);
        }

        /// <summary>
        /// Returns 0 when the key is absent; otherwise the last matching line wins, since the loop
        /// never exits early.
        /// </summary>
        public int GetCustomImageQualityValue()
        {
            string ConfigFileLocation = mainfolder + "\\Config.dat";
            System.IO.TextReader ConfigReader = new System.IO.StreamReader(ConfigFileLocation);
            int value = 0;
            do
            {
                String line = ConfigReader.ReadLine();

                if (Regex.Split(line, "=")[0] == "CustomImageQuality")
                {
                    // Convert.ToInt16 limits the stored number to the Int16 range and throws
                    // FormatException on non-numeric text.
                    value = Convert.ToInt16(Regex.Split(line, "=")[1]);
                }

            }
            while (ConfigReader.Peek() != -1);

            ConfigReader.Close();
            return value;
        }

        /// <summary>
        /// The two modes, persisted as Mode=Normal and Mode=Advanced by SetMode and read back by
        /// GetMode.
        /// </summary>
        public enum mode
        {
            normal,
            advanced
        };
    }
}
