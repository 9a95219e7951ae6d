/*
 * Starts the application. After visual styles are set up, the per-user folder under local
 * application data and its Config.dat decide whether Main opens in first-time mode and which start
 * dialog, if any, is shown over a disabled Main. Every branch ends in Application.Run(main), so
 * closing Main ends the program.
 */
using System;
using System.Windows.Forms;
using Windows_7_Logon_Screen_Editor_Ultimate.Classes;

namespace Windows_7_Logon_Screen_Editor_Ultimate
{
    static class Program
    {
        /// <summary>
        /// The main entry point for the application.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);

            string programlocation = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)+"\\Windows 7 Account Screen Editor";
            if (!System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\Windows 7 Account Screen Editor"))
            {
                // The folder and its Languages subfolder are created only on OS version 6.1.
                // Elsewhere nothing is created, so every later launch takes this branch again.
                if (Environment.OSVersion.Version.Major == 6 && Environment.OSVersion.Version.Minor == 1)
                {
                    Main main = new Main();
                    main.firsttime = true;
                    System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\Windows 7 Account Screen Editor");
                    System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\Windows 7 Account Screen Editor\\Languages");
                    About about = new About();
                    about.firsttime = true;
                    about.StartPosition = FormStartPosition.CenterScreen;
                    about.Show();
                    // Owner is assigned after Show, and Main is disabled, so at start input goes
                    // to the About dialog rather than Main.
                    about.Owner = main;
                    main.Enabled = false;
                    Application.Run(main);
                }
                else
                {
                    Main main = new Main();
                    main.firsttime = true;
                    Application.Run(main);
                }
            }
            else
            {
                // An existing folder with Config.dat counts as configured. Without Config.dat, the
                // first-use dialog is shown over a disabled Main instead.
                if (System.IO.File.Exists(programlocation + "\\Config.dat"))
                {
                    Main main = new Main();
                    main.firsttime = false;
                    Application.Run(main);
                }
                else
                {
                    Main main = new Main();
                    main.firsttime = true;
                    Forms.FirstTimeUse ftu = new Forms.FirstTimeUse();
                    ftu.Owner = main;
                    ftu.StartPosition = FormStartPosition.CenterScreen;
                    ftu.Show();
                    main.Enabled = false;
                    Application.Run(main);
                }
            }
        }
    }
}
