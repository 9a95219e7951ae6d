/*
 * Builds the main window of a sign-in screen editor that only runs on OS version 6.1 and needs
 * write access to the machine-wide logon background registry key. On load it checks these
 * conditions, reads the saved shadow style and shutdown-button state through Registery.Registery,
 * and otherwise covers the preview with a NonWin7 or NonAdmin control and disables both toolbars.
 * Each toolbar action writes through Registery.Registery and then calls PreviewPanel.Refresh,
 * because the preview paint handler re-reads the registry image, Style and shutdown_enabled on
 * every repaint. Form painting applies Aero glass or a themed fallback and can switch between the
 * one-toolbar normal mode and the two-toolbar advanced mode.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using System.Drawing.Drawing2D;
using Windows_7_Logon_Screen_Editor_Ultimate.Classes;
using Windows_7_Logon_Screen_Editor_Ultimate.Controls;
using Microsoft.Win32;
using OverrideControls;
using Aero;
using System.Drawing.Imaging;
using Windows_7_Logon_Screen_Editor_Ultimate.Forms;

namespace Windows_7_Logon_Screen_Editor_Ultimate
{
    /// <summary>
    /// The designer code maps handlers by number, not name: toolStripButton1 is Set Background, 2
    /// is Default Background, 3 is Preview, 4 is Close, 5 is About, 6 is the shutdown toggle, 7 is
    /// Policies and 9 is Settings.
    /// </summary>
    public class Main : System.Windows.Forms.Form
    {
        private System.Windows.Forms.Panel NormalPanel;
        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.ToolStripButton SetBackgroundButton;
        private System.Windows.Forms.ToolStripButton DefaultBackgroundButton;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        private System.Windows.Forms.ToolStripButton PreviewButton;
        private System.Windows.Forms.ToolStripButton CloseButton;
        private System.Windows.Forms.ToolStripButton AboutButton;
        private System.Windows.Forms.Panel AdvancedPanel;
        private System.Windows.Forms.ToolStrip toolStrip2;
        private System.Windows.Forms.ToolStripDropDownButton StyleButton;
        private System.Windows.Forms.ToolStripMenuItem Layout1;
        private System.Windows.Forms.ToolStripMenuItem Layout2;
        private System.Windows.Forms.ToolStripMenuItem Layout3;
        private System.Windows.Forms.ToolStripButton ShutdownButton;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator2;
        private System.Windows.Forms.ToolStripButton PoliciesButton;
        private System.Windows.Forms.ToolStripSeparator toolStripSeparator3;
        private System.Windows.Forms.ToolStripButton toolStripButton8;
        /// <summary>
        /// Chooses between showing both toolbars on glass and showing only the top one;
        /// MainWindow_Paint refreshes it from Settingsclass.
        /// </summary>
        public bool advancedmode = false;
        /// <summary>
        /// Mirrors the stored shutdown-button state; MainWindow_Load fills it from the registry and
        /// the preview draws the shutdown image only while it is true.
        /// </summary>
        public bool shutdown_enabled = false;
        /// <summary>
        /// While this stays false, every form repaint reloads the mode from Settingsclass, so a
        /// mode changed in the settings window takes effect on the next paint.
        /// </summary>
        public bool firsttime = false;
        /// <summary>
        /// Used by the Preview button, which locks the session so the real sign-in screen with the
        /// new background appears.
        /// </summary>
        [DllImport("user32.dll", SetLastError = true)]
        static extern long LockWorkStation();
        private Windows_7_Logon_Screen_Editor_Ultimate.Classes.DoubleBufferPanel PreviewPanel;
        private System.Windows.Forms.ToolStripButton SettingsButton;
        private System.Windows.Forms.ToolStripButton LanguageButton;
        private System.Windows.Forms.Timer NotificationTimeOutTimer;

        //These flags are used to specify which attribute you want to set for the owner-drawn uxtheme features
        public static uint WTNCA_NODRAWCAPTION = 0x00000001;
        /// <summary>
        /// OnLoad combines only NODRAWICON and NOSYSMENU, which hides the caption icon and system
        /// menu while the caption text still draws.
        /// </summary>
        public static uint WTNCA_NODRAWICON = 0x00000002;
        public static uint WTNCA_NOSYSMENU = 0x00000004;
        public static uint WTNCA_NOMIRRORHELP = 0x00000008;

        /// <summary>
        /// Passed by reference to SetWindowThemeAttribute; Mask picks which WTNCA bits change and
        /// Flags gives their new values, so a bit must be in both to be switched on.
        /// </summary>
        [StructLayout(LayoutKind.Sequential)]
        public struct WTA_OPTIONS
        {
            public uint Flags;
            public uint Mask;

        }
        /// <summary>
        /// The size argument must be the struct's marshalled size, which OnLoad computes with
        /// Marshal.SizeOf.
        /// </summary>
        [DllImport("UxTheme.dll")]
        public static extern int SetWindowThemeAttribute(IntPtr hWnd,
             WindowThemeAttributeType wtype, ref WTA_OPTIONS attributes, uint size);

        /// <summary>
        /// WTA_NONCLIENT tells the API that the options apply to the window's non-client area.
        /// </summary>
        public enum WindowThemeAttributeType
        {
            WTA_NONCLIENT = 1
        }
        /// <summary>
        /// Disposes the container that owns NotificationTimeOutTimer before the form's own cleanup.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();

            base.Dispose(disposing);
        }
        /// <summary>
        /// ShutdownButton starts checked here, but MainWindow_Load overwrites it with the registry
        /// value. NotificationTimeOutTimer's 15000 ms interval sets how long a notification stays.
        /// PreviewPanel is added to Controls before the two docked panels, so it is laid out after
        /// them and its Fill docking takes only the 480 px between the two 36 px strips.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Main));
            this.NormalPanel = new System.Windows.Forms.Panel();
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.SetBackgroundButton = new System.Windows.Forms.ToolStripButton();
            this.DefaultBackgroundButton = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            this.CloseButton = new System.Windows.Forms.ToolStripButton();
            this.PreviewButton = new System.Windows.Forms.ToolStripButton();
            this.SettingsButton = new System.Windows.Forms.ToolStripButton();
            this.AboutButton = new System.Windows.Forms.ToolStripButton();
            this.AdvancedPanel = new System.Windows.Forms.Panel();
            this.toolStrip2 = new System.Windows.Forms.ToolStrip();
            this.StyleButton = new System.Windows.Forms.ToolStripDropDownButton();
            this.Layout1 = new System.Windows.Forms.ToolStripMenuItem();
            this.Layout2 = new System.Windows.Forms.ToolStripMenuItem();
            this.Layout3 = new System.Windows.Forms.ToolStripMenuItem();
            this.ShutdownButton = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator2 = new System.Windows.Forms.ToolStripSeparator();
            this.PoliciesButton = new System.Windows.Forms.ToolStripButton();
            this.toolStripSeparator3 = new System.Windows.Forms.ToolStripSeparator();
            this.LanguageButton = new System.Windows.Forms.ToolStripButton();
            this.toolStripButton8 = new System.Windows.Forms.ToolStripButton();
            this.NotificationTimeOutTimer = new System.Windows.Forms.Timer(this.components);
            this.PreviewPanel = new Windows_7_Logon_Screen_Editor_Ultimate.Classes.DoubleBufferPanel();
            this.NormalPanel.SuspendLayout();
            this.toolStrip1.SuspendLayout();
            this.AdvancedPanel.SuspendLayout();
            this.toolStrip2.SuspendLayout();
            this.SuspendLayout();
            // 
            // NormalPanel
            // 
            this.NormalPanel.Controls.Add(this.toolStrip1);
            this.NormalPanel.Dock = System.Windows.Forms.DockStyle.Top;
            this.NormalPanel.Location = new System.Drawing.Point(0, 0);
            this.NormalPanel.Name = "NormalPanel";
            this.NormalPanel.Size = new System.Drawing.Size(648, 36);
            this.NormalPanel.TabIndex = 0;
            // 
            // toolStrip1
            // 
            this.toolStrip1.AutoSize = false;
            this.toolStrip1.BackColor = System.Drawing.Color.Transparent;
            this.toolStrip1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.toolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.SetBackgroundButton,
            this.DefaultBackgroundButton,
            this.toolStripSeparator1,
            this.CloseButton,
            this.PreviewButton,
            this.SettingsButton,
            this.AboutButton});
            this.toolStrip1.Location = new System.Drawing.Point(0, 0);
            this.toolStrip1.Name = "toolStrip1";
            this.toolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System;
            this.toolStrip1.Size = new System.Drawing.Size(648, 36);
            this.toolStrip1.TabIndex = 0;
            this.toolStrip1.Text = "toolStrip1";
            // 
            // SetBackgroundButton
            // 
            this.SetBackgroundButton.ForeColor = System.Drawing.Color.White;
            this.SetBackgroundButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Folder_icon;
            this.SetBackgroundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.SetBackgroundButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.SetBackgroundButton.Name = "SetBackgroundButton";
            this.SetBackgroundButton.Size = new System.Drawing.Size(110, 33);
            this.SetBackgroundButton.Text = "Set Background";
            this.SetBackgroundButton.Click += new System.EventHandler(this.toolStripButton1_Click);
            // 
            // DefaultBackgroundButton
            // 
            this.DefaultBackgroundButton.ForeColor = System.Drawing.Color.White;
            this.DefaultBackgroundButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Undo_icon;
            this.DefaultBackgroundButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.DefaultBackgroundButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.DefaultBackgroundButton.Name = "DefaultBackgroundButton";
            this.DefaultBackgroundButton.Size = new System.Drawing.Size(132, 33);
            this.DefaultBackgroundButton.Text = "Default Background";
            this.DefaultBackgroundButton.Click += new System.EventHandler(this.toolStripButton2_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            this.toolStripSeparator1.Size = new System.Drawing.Size(6, 36);
            // 
            // CloseButton
            // 
            this.CloseButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.CloseButton.ForeColor = System.Drawing.Color.White;
            this.CloseButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Delete_icon;
            this.CloseButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.CloseButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.CloseButton.Name = "CloseButton";
            this.CloseButton.Size = new System.Drawing.Size(56, 33);
            this.CloseButton.Text = "Close";
            this.CloseButton.Click += new System.EventHandler(this.toolStripButton4_Click);
            // 
            // PreviewButton
            // 
            this.PreviewButton.ForeColor = System.Drawing.Color.White;
            this.PreviewButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Presentation_icon;
            this.PreviewButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.PreviewButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.PreviewButton.Name = "PreviewButton";
            this.PreviewButton.Size = new System.Drawing.Size(68, 33);
            this.PreviewButton.Text = "Preview";
            this.PreviewButton.Click += new System.EventHandler(this.toolStripButton3_Click);
            // 
            // SettingsButton
            // 
            this.SettingsButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.SettingsButton.ForeColor = System.Drawing.Color.White;
            this.SettingsButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Settings_icon;
            this.SettingsButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.SettingsButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.SettingsButton.Name = "SettingsButton";
            this.SettingsButton.Size = new System.Drawing.Size(69, 33);
            this.SettingsButton.Text = "Settings";
            this.SettingsButton.Click += new System.EventHandler(this.toolStripButton9_Click);
            // 
            // AboutButton
            // 
            this.AboutButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.AboutButton.ForeColor = System.Drawing.Color.White;
            this.AboutButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Information_icon;
            this.AboutButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.AboutButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.AboutButton.Name = "AboutButton";
            this.AboutButton.Size = new System.Drawing.Size(60, 33);
            this.AboutButton.Text = "About";
            this.AboutButton.Click += new System.EventHandler(this.toolStripButton5_Click);
            // 
            // AdvancedPanel
            // 
            this.AdvancedPanel.Controls.Add(this.toolStrip2);
            this.AdvancedPanel.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.AdvancedPanel.Location = new System.Drawing.Point(0, 516);
            this.AdvancedPanel.Name = "AdvancedPanel";
            this.AdvancedPanel.Size = new System.Drawing.Size(648, 36);
            this.AdvancedPanel.TabIndex = 1;
            // 
            // toolStrip2
            // 
            this.toolStrip2.AutoSize = false;
            this.toolStrip2.BackColor = System.Drawing.Color.Transparent;
            this.toolStrip2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.toolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden;
            this.toolStrip2.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.StyleButton,
            this.ShutdownButton,
            this.toolStripSeparator2,
            this.PoliciesButton,
            this.toolStripSeparator3,
            this.LanguageButton,
            this.toolStripButton8});
            this.toolStrip2.Location = new System.Drawing.Point(0, 0);
            this.toolStrip2.Name = "toolStrip2";
            this.toolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System;
            this.toolStrip2.Size = new System.Drawing.Size(648, 36);
            this.toolStrip2.TabIndex = 0;
            this.toolStrip2.Text = "toolStrip2";
            // 
            // StyleButton
            // 
            this.StyleButton.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.Layout1,
            this.Layout2,
            this.Layout3});
            this.StyleButton.ForeColor = System.Drawing.Color.White;
            this.StyleButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Next_icon;
            this.StyleButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.StyleButton.Name = "StyleButton";
            this.StyleButton.Size = new System.Drawing.Size(61, 33);
            this.StyleButton.Text = "Style";
            this.StyleButton.DropDownOpening += new System.EventHandler(this.toolStripDropDownButton1_DropDownOpening);
            // 
            // Layout1
            // 
            this.Layout1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.Layout1.Name = "Layout1";
            this.Layout1.ShowShortcutKeys = false;
            this.Layout1.Size = new System.Drawing.Size(261, 22);
            this.Layout1.Text = "No Shadows, Opaque Buttons";
            this.Layout1.Click += new System.EventHandler(this.noShadowsOpaqueToolStripMenuItem_Click);
            // 
            // Layout2
            // 
            this.Layout2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.Layout2.Name = "Layout2";
            this.Layout2.ShowShortcutKeys = false;
            this.Layout2.Size = new System.Drawing.Size(261, 22);
            this.Layout2.Text = "Light Shadows, Half Opaque Buttons";
            this.Layout2.Click += new System.EventHandler(this.lightShadowsHalfOpaqueButtonsToolStripMenuItem_Click);
            // 
            // Layout3
            // 
            this.Layout3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text;
            this.Layout3.Name = "Layout3";
            this.Layout3.ShowShortcutKeys = false;
            this.Layout3.Size = new System.Drawing.Size(261, 22);
            this.Layout3.Text = "Dark Shadows, Transparant Buttons";
            this.Layout3.Click += new System.EventHandler(this.darkShadowsTransparantButtonsToolStripMenuItem_Click);
            // 
            // ShutdownButton
            // 
            this.ShutdownButton.Checked = true;
            this.ShutdownButton.CheckOnClick = true;
            this.ShutdownButton.CheckState = System.Windows.Forms.CheckState.Checked;
            this.ShutdownButton.ForeColor = System.Drawing.Color.White;
            this.ShutdownButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Sign_Shutdown_icon;
            this.ShutdownButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.ShutdownButton.Name = "ShutdownButton";
            this.ShutdownButton.Size = new System.Drawing.Size(158, 33);
            this.ShutdownButton.Text = "Enable Shutdown Button";
            this.ShutdownButton.Click += new System.EventHandler(this.toolStripButton6_Click);
            // 
            // toolStripSeparator2
            // 
            this.toolStripSeparator2.Name = "toolStripSeparator2";
            this.toolStripSeparator2.Size = new System.Drawing.Size(6, 36);
            // 
            // PoliciesButton
            // 
            this.PoliciesButton.ForeColor = System.Drawing.Color.White;
            this.PoliciesButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Key_icon;
            this.PoliciesButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.PoliciesButton.Name = "PoliciesButton";
            this.PoliciesButton.Size = new System.Drawing.Size(67, 33);
            this.PoliciesButton.Text = "Policies";
            this.PoliciesButton.Click += new System.EventHandler(this.toolStripButton7_Click);
            // 
            // toolStripSeparator3
            // 
            this.toolStripSeparator3.Name = "toolStripSeparator3";
            this.toolStripSeparator3.Size = new System.Drawing.Size(6, 36);
            // 
            // LanguageButton
            // 
            this.LanguageButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.LanguageButton.ForeColor = System.Drawing.Color.White;
            this.LanguageButton.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Select_Language_icon;
            this.LanguageButton.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.LanguageButton.Name = "LanguageButton";
            this.LanguageButton.Size = new System.Drawing.Size(113, 33);
            this.LanguageButton.Text = "Language Editor";
            this.LanguageButton.Click += new System.EventHandler(this.LanguageButton_Click);
            // 
            // toolStripButton8
            // 
            this.toolStripButton8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right;
            this.toolStripButton8.ForeColor = System.Drawing.Color.White;
            this.toolStripButton8.Image = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Picture_icon;
            this.toolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta;
            this.toolStripButton8.Name = "toolStripButton8";
            this.toolStripButton8.Size = new System.Drawing.Size(115, 33);
            this.toolStripButton8.Text = "Window preview";
            this.toolStripButton8.Visible = false;
            // 
            // NotificationTimeOutTimer
            // 
            this.NotificationTimeOutTimer.Interval = 15000;
            this.NotificationTimeOutTimer.Tick += new System.EventHandler(this.NotificationTimeOutTimer_Tick);
            // 
            // PreviewPanel
            // 
            this.PreviewPanel.Dock = System.Windows.Forms.DockStyle.Fill;
            this.PreviewPanel.Location = new System.Drawing.Point(0, 36);
            this.PreviewPanel.Name = "PreviewPanel";
            this.PreviewPanel.Size = new System.Drawing.Size(648, 480);
            this.PreviewPanel.TabIndex = 3;
            this.PreviewPanel.Paint += new System.Windows.Forms.PaintEventHandler(this.doubleBufferPanel1_Paint_1);
            // 
            // Main
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(648, 552);
            this.Controls.Add(this.PreviewPanel);
            this.Controls.Add(this.AdvancedPanel);
            this.Controls.Add(this.NormalPanel);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MinimumSize = new System.Drawing.Size(656, 590);
            this.Name = "Main";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Windows 7 Account Screen Editor";
            this.Load += new System.EventHandler(this.MainWindow_Load);
            this.Paint += new System.Windows.Forms.PaintEventHandler(this.MainWindow_Paint);
            this.PaddingChanged += new System.EventHandler(this.Main_PaddingChanged);
            this.NormalPanel.ResumeLayout(false);
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            this.AdvancedPanel.ResumeLayout(false);
            this.toolStrip2.ResumeLayout(false);
            this.toolStrip2.PerformLayout();
            this.ResumeLayout(false);

        }

        /// <summary>
        /// Owns components created with it, such as NotificationTimeOutTimer, so Dispose can free
        /// them together.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        /// <summary>
        /// Current button and shadow layout; read by the preview and the Style menu, set from the
        /// registry on load and by the three Layout handlers.
        /// </summary>
        Type Style = Type.type1;
        /// <summary>
        /// MainWindow_Load casts the stored shadow number straight to this enum, so the stored
        /// values 0, 1 and 2 must line up with type1, type2 and type3.
        /// </summary>
        private enum Type
        {
            type1 = 0,
            type2 = 1,
            type3 = 2
        }
        public Main()
        {
            InitializeComponent();
        }
        /// <summary>
        /// Runs on every form repaint, so the renderers, mode and glass margins are reapplied each
        /// time rather than once. Example in advanced mode with Aero on: both panels are 36 px
        /// high, so SetAeroGlass gets 36 and 36 and both toolbars sit on glass. In normal mode
        /// AdvancedPanel is hidden and 0 is passed in its place.
        /// </summary>
        private void MainWindow_Paint(object sender, PaintEventArgs e)
        {
            toolStrip1.Renderer = new OverrideControls.ToolStripOverride();
            toolStrip2.Renderer = new OverrideControls.ToolStripOverride();
            if (!firsttime)
            {
                Settingsclass settings = new Settingsclass();
                if (settings.GetMode() == Settingsclass.mode.normal)
                {
                    advancedmode = false;
                }
                else if (settings.GetMode() == Settingsclass.mode.advanced)
                {
                    advancedmode = true;
                }
            }
            if (Environment.OSVersion.Version.Major >= 6)
            {
                Aeroglass myaero = new Aeroglass();
                if (myaero.isaeroenabled())
                {
                    // Black backgrounds let the glass area show through the toolbars instead of a
                    // painted colour.
                    toolStrip1.BackColor = Color.Black;
                    toolStrip2.BackColor = Color.Black;
                    toolStrip1.BackgroundImage = null;
                    toolStrip2.BackgroundImage = null;
                    if (advancedmode)
                    {
                        AdvancedPanel.Visible = true;
                        toolStrip1.Renderer = new OverrideControls.ToolStripOverride();
                        toolStrip2.Renderer = new OverrideControls.ToolStripOverride();
                        NormalPanel.BackColor = Color.Black;

                        AdvancedPanel.BackColor = Color.Black;


                        myaero.SetAeroGlass(this.Handle, 0, 0, NormalPanel.Height, AdvancedPanel.Height);

                    }
                    else
                    {
                        AdvancedPanel.Visible = false;
                        toolStrip1.Renderer = new OverrideControls.ToolStripOverride();

                        NormalPanel.BackColor = Color.Black;

                        myaero.SetAeroGlass(this.Handle, 0, 0, NormalPanel.Height, 0);
                    }


                }
                else
                {
                    // Without Aero, a ThemeActive value of "0" means the classic theme, so plain
                    // system colours are used; any other value uses the Aero_noGlass bitmap.
                    if (Convert.ToString(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\ThemeManager").GetValue("ThemeActive")) == "0")
                    {
                        toolStrip1.BackColor = Color.FromName("Control");
                        toolStrip2.BackColor = Color.FromName("Control");
                        toolStrip1.BackgroundImage = null;
                        toolStrip2.BackgroundImage = null;
                    }
                    else
                    {
                        toolStrip1.BackgroundImage = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Aero_noGlass;
                        toolStrip2.BackgroundImage = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Aero_noGlass;
                    }
                }
            }

        }

        /// <summary>
        /// Reading this.Handle creates the window handle if needed, and the attribute is set before
        /// base.OnLoad raises Load, so MainWindow_Load runs with the icon and system menu already
        /// hidden.
        /// </summary>
        protected override void OnLoad(EventArgs e)
        {
            if (Environment.OSVersion.Version.Major >= 6)
            {
                WTA_OPTIONS options = new WTA_OPTIONS();
                options.Flags = WTNCA_NOSYSMENU | WTNCA_NODRAWICON;
                options.Mask = WTNCA_NOSYSMENU | WTNCA_NODRAWICON;
                SetWindowThemeAttribute(this.Handle, WindowThemeAttributeType.WTA_NONCLIENT, ref options,
                    (uint)Marshal.SizeOf(typeof(WTA_OPTIONS)));
            }
            base.OnLoad(e);
        }
        /// <summary>
        /// One shared dialog; MainWindow_Load sets its filter and, when a language file exists, its
        /// title, and toolStripButton1_Click reuses it.
        /// </summary>
        OpenFileDialog openf = new OpenFileDialog();
        /// <summary>
        /// Config.dat in the local application data folder decides whether translated control text
        /// is applied; without it the designer text stays.
        /// </summary>
        private void MainWindow_Load(object sender, EventArgs e)
        {
            string strPath = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\\Windows 7 Account Screen Editor";
            if (File.Exists(strPath + "\\Config.dat"))
            {
                Language language2 = new Language();
                language2.SetControlText(this);
            }
            // The non-short-circuit | tests both parts; version 6.0 or 6.2 fails the minor check
            // and 5.1 fails the major check, so only 6.1 reaches the registry code.
            if (!(Environment.OSVersion.Version.Major == 6) | !(Environment.OSVersion.Version.Minor == 1))
            {
                NonWin7 notwin7 = new NonWin7();
                PreviewPanel.Controls.Add(notwin7);
                notwin7.Location = new Point(0, 0);
                notwin7.Size = PreviewPanel.Size;
                this.NormalPanel.Enabled = false; this.AdvancedPanel.Enabled = false;
                notwin7.Dock = DockStyle.Fill;
                advancedmode = false;
            }
            else
            {
                // Opening the key writable under LocalMachine fails for a user without write
                // rights. A missing key makes OpenSubKey return null, so reg.Close throws, and
                // both cases end in the NonAdmin branch.
                try
                {
                    RegistryKey reg = null;
                    reg = Registry.LocalMachine.OpenSubKey(@"Software\Microsoft\Windows\CurrentVersion\Authentication\LogonUI\Background", true);
                    reg.Close();
                    Registery.Registery reggy = new Registery.Registery();
                    Style = (Type)reggy.GetshadowType();
                    this.shutdown_enabled = reggy.GetShutdownButtonStat();
                    this.ShutdownButton.Checked = this.shutdown_enabled;
                }
                catch
                {
                    NonAdmin nonadmin = new NonAdmin();
                    PreviewPanel.Controls.Add(nonadmin);
                    nonadmin.Location = new Point(0, 0);
                    nonadmin.Size = PreviewPanel.Size;
                    this.NormalPanel.Enabled = false; this.AdvancedPanel.Enabled = false;
                    nonadmin.Dock = DockStyle.Fill;
                    advancedmode = false;
                }
            }
            openf.Filter = "Afbeeldingen (*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif)|*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif";
            if (File.Exists(strPath + "\\Config.dat"))
            {
                Language language = new Language();
                this.openf.Title = language.GetControlText(this, "OpenBackgroundDialogTitle");
            }
            // notf is a field initialized before the constructor runs, so it exists here. It is a
            // 32 px strip anchored left, right and top, so it keeps the panel's width when the
            // window resizes.
            PreviewPanel.Controls.Add(notf);
            notf.Visible = false;
            notf.Name = "NotificationControl";
            notf.Anchor = AnchorStyles.Right | AnchorStyles.Left | AnchorStyles.Top;
            notf.Location = new Point(0, 0);
            notf.Size = new Size(PreviewPanel.Width, 32);
        }
        NotificationMessage notf = new NotificationMessage();
        /// <summary>
        /// Local message kinds that ShowNotificationMessage maps one-to-one onto
        /// NotificationMessage.MessageType.
        /// </summary>
        private enum MessageType
        {
            Info,
            Warning
        }

        /// <summary>
        /// Draws the preview in layers, back to front: background, branding, shutdown button, style
        /// button, user picture and frame, name shadow and name, then password box and arrow.
        /// Positions use integer pixels from the panel size. On a 648 by 480 panel the branding top
        /// is 480 - 73 = 407, the shutdown image sits at x 556 and y 418, and the name is drawn at
        /// y 313 with its shadow at y 314.
        /// </summary>
        private void doubleBufferPanel1_Paint_1(object sender, PaintEventArgs e)
        {
            e.Graphics.SmoothingMode = SmoothingMode.HighQuality;
            e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
            Registery.Registery reg = new Registery.Registery();
            // Reads the current logon image on every paint and stretches it to the whole panel,
            // whatever its aspect ratio.
            e.Graphics.DrawImage(reg.GetCurrentLogonImage(), 0, 0, PreviewPanel.Width, PreviewPanel.Height);
            e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias;
            e.Graphics.CompositingQuality = CompositingQuality.AssumeLinear;
            Image branding = new Branding.GetBranding().GetImageBranding();
            e.Graphics.DrawImage(branding, Convert.ToInt32(this.PreviewPanel.Width / 2D - branding.Width / 2D), PreviewPanel.Height - 73, branding.Width, branding.Height);
            if (shutdown_enabled)
            {
                e.Graphics.DrawImage(Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.shutdown_button, this.PreviewPanel.Width - 92, this.PreviewPanel.Height - 62, Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.shutdown_button.Width, Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.shutdown_button.Height);
            }
            Image inputswitchingbutton = null;
            // The resource names don't follow the style number: type1 uses Button_normal_3, type2
            // Button_normal and type3 Button_normal_2.
            if (Style == Type.type1)
            {
                inputswitchingbutton = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Button_normal_3;
            }
            else if (Style == Type.type2)
            {
                inputswitchingbutton = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Button_normal;
            }
            else if (Style == Type.type3)
            {
                inputswitchingbutton = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Button_normal_2;
            }
            e.Graphics.DrawImage(inputswitchingbutton, 34, this.PreviewPanel.Height - 62, inputswitchingbutton.Width, inputswitchingbutton.Height);
            // The user picture comes from %TEMP% named after %USERNAME% with a .bmp extension;
            // when that file is missing the bundled logo is used.
            string path = Environment.GetEnvironmentVariable("TEMP") + "\\" + Environment.GetEnvironmentVariable("USERNAME") + ".bmp";
            Image userimage = null;
            if (File.Exists(path))
            {
                FileStream fs = new FileStream(path, FileMode.Open, FileAccess.Read);
                MemoryStream memory = new MemoryStream();
                fs.CopyTo(memory);
                fs.Close();
                userimage = Image.FromStream(memory);
            }
            else
            {
                userimage = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.IXVODEXLogo;
            }
            // Centres the picture, shifted 3 px left and 20 px up, while the frame is centred and
            // shifted 16 px up, so the picture sits inside the frame.
            e.Graphics.DrawImage(userimage, this.PreviewPanel.Width / 2 - userimage.Width / 2 - 3, this.PreviewPanel.Height / 2 - userimage.Height / 2 - 20, userimage.Width, userimage.Height);
            userimage.Dispose();
            Image frame = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.Image_frame;
            e.Graphics.DrawImage(frame, this.PreviewPanel.Width / 2 - frame.Width / 2, this.PreviewPanel.Height / 2 - frame.Height / 2 - 16, frame.Width, frame.Height);
            SolidBrush shadow = null;
            // Shadow alpha grows with the style number: 0 (fully transparent, so no visible
            // shadow), 100, then 175 out of 255.
            if (Style == Type.type1)
            {
                shadow = new SolidBrush(Color.FromArgb(0, Color.Black));
            }
            else if (Style == Type.type2)
            {
                shadow = new SolidBrush(Color.FromArgb(100, Color.Black));
            }
            else if (Style == Type.type3)
            {
                shadow = new SolidBrush(Color.FromArgb(175, Color.Black));
            }
            Font drawFont = new Font("Segoe UI", 19);
            SizeF textsize = e.Graphics.MeasureString(Environment.GetEnvironmentVariable("USERNAME"), drawFont);
            // The shadow copy is drawn first, 2 px right and 1 px lower, so the white name drawn
            // next covers all but a dark edge.
            e.Graphics.DrawString(Environment.GetEnvironmentVariable("USERNAME"), drawFont, shadow, this.PreviewPanel.Width / 2 - (int)(textsize.Width / 2) + 2, this.PreviewPanel.Height / 2 + 74, StringFormat.GenericDefault);
            e.Graphics.DrawString(Environment.GetEnvironmentVariable("USERNAME"), drawFont, Brushes.White, this.PreviewPanel.Width / 2 - (int)(textsize.Width / 2), this.PreviewPanel.Height / 2 + 73, StringFormat.GenericDefault);
            drawFont.Dispose();
            shadow.Dispose();
            Image nextbutton = null;
            if (Style == Type.type1)
            {
                nextbutton = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.button_next_normal;
            }
            else if (Style == Type.type2)
            {
                nextbutton = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.button_next_normal_3;
            }
            else if (Style == Type.type3)
            {
                nextbutton = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.button_next_normal_2;
            }
            Image textbox = Windows_7_Logon_Screen_Editor_Ultimate.Properties.Resources.passwordbox;
            e.Graphics.DrawImage(textbox, this.PreviewPanel.Width / 2 - textbox.Width / 2, this.PreviewPanel.Height / 2 + 115, textbox.Width, textbox.Height);
            // The arrow starts 5 px past the box's right edge; on a 648 px panel that is x = 324 +
            // box width / 2 + 5, and it sits 2 px higher than the box.
            e.Graphics.DrawImage(nextbutton, this.PreviewPanel.Width / 2 - textbox.Width / 2 + textbox.Width + 5, this.PreviewPanel.Height / 2 + 113, nextbutton.Width, nextbutton.Height);
        }

        private void toolStripButton4_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Main is disabled before the modeless, owned Settings window opens, so input goes only to
        /// that window until Main is enabled again.
        /// </summary>
        private void toolStripButton9_Click(object sender, EventArgs e)
        {
            Settings settings = new Settings();
            settings.Owner = this;
            this.Enabled = false;
            settings.Show();
        }

        private void toolStripButton3_Click(object sender, EventArgs e)
        {
            LockWorkStation();
        }

        /// <summary>
        /// Refresh repaints right away, and because the paint handler re-reads the logon image from
        /// the registry, the preview shows the new background at once.
        /// </summary>
        private void toolStripButton1_Click(object sender, EventArgs e)
        {
            if (openf.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                Registery.Registery reg = new Registery.Registery();
                reg.SetLogonImage(openf.FileName);
                PreviewPanel.Refresh();
                Settingsclass settings = new Settingsclass();
                if (settings.GetShowNotifications())
                {
                    ShowNotificationMessage("Background succesfully installed!", MessageType.Info);
                }
            }
        }

        /// <summary>
        /// CheckOnClick already flips the button's check mark, and this flips shutdown_enabled as
        /// well. The two stay in step only because MainWindow_Load set the check from the same
        /// stored value.
        /// </summary>
        private void toolStripButton6_Click(object sender, EventArgs e)
        {
            Registery.Registery reg = new Registery.Registery();
            this.shutdown_enabled = !this.shutdown_enabled;
            reg.ShutdownButtonStat(this.shutdown_enabled);
            PreviewPanel.Refresh();
        }
        /// <summary>
        /// A single Registery.Registery instance shared by the three Layout handlers; each one
        /// updates Style, saves the matching Registery type and repaints.
        /// </summary>
        Registery.Registery regi = new Registery.Registery();
        private void noShadowsOpaqueToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Style = Type.type1;
            regi.SetshadowType(Registery.Registery.Type.type1);
            PreviewPanel.Refresh();
        }

        private void lightShadowsHalfOpaqueButtonsToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Style = Type.type2;
            regi.SetshadowType(Registery.Registery.Type.type2);
            PreviewPanel.Refresh();
        }

        private void darkShadowsTransparantButtonsToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Style = Type.type3;
            regi.SetshadowType(Registery.Registery.Type.type3);
            PreviewPanel.Refresh();
        }

        private void toolStripButton2_Click(object sender, EventArgs e)
        {
            Registery.Registery reg = new Registery.Registery();
            reg.RestoreLogonImage();
            PreviewPanel.Refresh();
            Settingsclass settings = new Settingsclass();
            if (settings.GetShowNotifications())
            {
                ShowNotificationMessage("Logon Background successfully Restored to original", MessageType.Info);
            }
        }

        /// <summary>
        /// Opens the policies window using the same disable-and-own pattern as Settings.
        /// </summary>
        private void toolStripButton7_Click(object sender, EventArgs e)
        {
            LogonScreenSettings LogonSettings = new LogonScreenSettings();
            LogonSettings.Owner = this;
            this.Enabled = false;
            LogonSettings.Show();
        }

        /// <summary>
        /// The notification appears only when notifications are enabled in Settingsclass. Starting
        /// NotificationTimeOutTimer makes the strip hide itself 15000 ms later.
        /// </summary>
        private void ShowNotificationMessage(string message, MessageType msgtype)
        {
            Settingsclass settings = new Settingsclass();
            if (settings.GetShowNotifications())
            {
                notf.Visible = true;
                NotificationTimeOutTimer.Enabled = true;
                if (msgtype == MessageType.Info)
                {
                    notf.SetNotificationMessage(message, NotificationMessage.MessageType.Info);
                }
                else if (msgtype == MessageType.Warning)
                {
                    notf.SetNotificationMessage(message, NotificationMessage.MessageType.Warning);
                }
            }
        }

        /// <summary>
        /// Disables the timer on its first tick, so each notification is hidden once rather than on
        /// every interval.
        /// </summary>
        private void NotificationTimeOutTimer_Tick(object sender, EventArgs e)
        {
            NotificationTimeOutTimer.Enabled = false;
            notf.Visible = false;
        }

        /// <summary>
        /// Sets firsttime to false on the About window before showing it owned by this disabled
        /// form.
        /// </summary>
        private void toolStripButton5_Click(object sender, EventArgs e)
        {
            Windows_7_Logon_Screen_Editor_Ultimate.About about = new Windows_7_Logon_Screen_Editor_Ultimate.About();
            about.firsttime = false;
            about.Owner = this;
            this.Enabled = false;
            about.Show();
        }

        /// <summary>
        /// Recomputes the check marks each time the menu opens, so exactly one Layout item matches
        /// Style, including a Style loaded from the registry.
        /// </summary>
        private void toolStripDropDownButton1_DropDownOpening(object sender, EventArgs e)
        {
            if (Style == Type.type1)
            {
                Layout1.Checked = true;
                Layout2.Checked = false;
                Layout3.Checked = false;

            }
            else if (Style == Type.type2)
            {
                Layout1.Checked = false;
                Layout2.Checked = true;
                Layout3.Checked = false;
            }
            else if (Style == Type.type3)
            {
                Layout1.Checked = false;
                Layout2.Checked = false;
                Layout3.Checked = true;
            }
        }

        private void LanguageButton_Click(object sender, EventArgs e)
        {
            LanguageEditor lang = new LanguageEditor();
            lang.Owner = this;
            this.Enabled = false;
            lang.Show();
        }

        private void Main_PaddingChanged(object sender, EventArgs e)
        {

        }
    }
}
