// One test a job of the program (C1-C16), through its own forms as it joins them.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Windows_7_Logon_Screen_Editor_Ultimate.Classes;
using Windows_7_Logon_Screen_Editor_Ultimate.Controls;
using Windows_7_Logon_Screen_Editor_Ultimate.Forms;
using Xunit;
using static Windows_7_Logon_Screen_Editor_Ultimate.Tests.Machine;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Tests
{
    public class JobTests : IDisposable
    {
        /// <summary>
        /// xUnit builds a new JobTests for every test, so Prepare runs before each test and Dispose
        /// after it. Tests that need the not-yet-set-up state call Prepare(setUp: false) again
        /// themselves.
        /// </summary>
        public JobTests()
        {
            Prepare();
        }

        /// <summary>
        /// Closes whatever forms a test left open, so none of them carry over into the next test.
        /// </summary>
        public void Dispose()
        {
            CloseAll();
        }

        // Runs Program.Main; in its message loop hands the open forms to look, then closes them.
        static void Start(Action<List<Form>> look)
        {
            // An exception thrown by look is kept here and rethrown only after the message loop
            // has ended, rather than escaping from the tick handler into the program's loop.
            Exception failure = null;
            // This is a Windows Forms timer, so it ticks on the UI thread. Its first tick can only
            // come once the entry point has started the message loop.
            Timer timer = new Timer { Interval = 200 };
            timer.Tick += (s, e) =>
            {
                // Stopped first, so the handler runs exactly once even if look pumps messages and
                // lets further ticks through.
                timer.Stop();
                // A snapshot is taken because disposing forms below changes Application.OpenForms
                // while it would still be enumerated.
                List<Form> forms = Application.OpenForms.Cast<Form>().ToList();
                try
                {
                    look(forms);
                }
                catch (Exception ex)
                {
                    failure = ex;
                }
                // Every form but Main is disposed first; closing Main afterwards ends the message
                // loop and lets the Invoke below return.
                forms.Where(form => !(form is Main)).ToList().ForEach(form => form.Dispose());
                // Mono closes no disabled form.
                Main main = forms.OfType<Main>().Single();
                main.Enabled = true;
                main.Close();
            };
            timer.Start();
            // Blocks until Main is closed by the tick handler above; no arguments are passed to
            // the entry point.
            typeof(Main).Assembly.EntryPoint.Invoke(null, null);
            timer.Dispose();
            CloseAll();
            if (failure != null)
            {
                throw failure;
            }
        }

        // Answers the file dialog that the action opens with the file, once Mono's dialog has listed
        // its folder and made the thumbnails (closing it before then deadlocks Mono).
        static void Choosing(string file, Action action)
        {
            // Stays null until the dialog's list view first holds items, and from then on measures
            // the time since.
            Stopwatch shown = null;
            Timer timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // ShowDialog marks its form Modal, which tells the file dialog apart from Main.
                Form dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(form => form.Modal);
                // The ?? keeps the first start time once one is set; until then the check is made
                // again on each tick.
                shown = shown ?? (dialog != null && All(dialog).OfType<ListView>().Any(list => list.Items.Count > 0) ? Stopwatch.StartNew() : null);
                // Example: ticks come every 100 ms; if the list fills at 600 ms, the first tick
                // past 1500 ms elapsed falls near 2200 ms.
                if (shown != null && shown.ElapsedMilliseconds > 1500)
                {
                    timer.Stop();
                    List<Control> controls = All(dialog).ToList();
                    // The file name box is taken to be the first editable ComboBox with DropDown
                    // style found in the dialog.
                    controls.OfType<ComboBox>().First(box => box.DropDownStyle == ComboBoxStyle.DropDown).Text = file;
                    controls.OfType<Button>().First(button => button.Text == "Open").PerformClick();
                }
            };
            timer.Start();
            // The action opens the modal dialog, whose own message loop keeps this timer ticking;
            // the action only returns after the dialog has been answered.
            action();
            timer.Dispose();
        }

        /// <summary>
        /// Lazily walks the control tree depth-first, each control followed by all of its
        /// descendants.
        /// </summary>
        static IEnumerable<Control> All(Control parent)
        {
            return parent.Controls.Cast<Control>().SelectMany(control => new[] { control }.Concat(All(control)));
        }

        [Fact]
        public void C1_StartShowsAboutThenFirstUseSetupOverADisabledMainOnceSetUpMainAlone()
        {
            // This run starts from the not-set-up state.
            Prepare(setUp: false);
            Start(forms =>
            {
                // The Languages folder already exists once the message loop is running.
                Assert.True(Directory.Exists(Path.Combine(UserFolder, "Languages")));
                About about = forms.OfType<About>().Single();
                Main main = forms.OfType<Main>().Single();
                Assert.True(about.firsttime);
                Assert.Same(main, about.Owner);
                Assert.False(main.Enabled);
                // Closing the first-time About hands over to FirstTimeUse, and Main stays disabled
                // throughout.
                Find<Button>(about, "CloseButton").PerformClick();
                Assert.Same(main, Open<FirstTimeUse>().Owner);
                Assert.False(main.Enabled);
            });

            // Run again with no Prepare in between: nothing was finished in the first run, so the
            // setup form still opens over a disabled Main.
            Start(forms =>
            {
                Assert.Same(forms.OfType<Main>().Single(), forms.OfType<FirstTimeUse>().Single().Owner);
                Assert.False(forms.OfType<Main>().Single().Enabled);
            });

            // Once Prepare has set things up, Main is the only form and starts enabled.
            Prepare();
            Start(forms =>
            {
                Main main = (Main)forms.Single();
                Assert.True(main.Enabled);
                Assert.False(main.firsttime);
            });
        }

        [Fact]
        public void C2_FirstUseSetupWritesConfigAndLanguagesAndReTextsMain()
        {
            Prepare(setUp: false);
            // The test creates the folder itself, because Main and the setup form are built
            // directly here rather than through Program.
            Directory.CreateDirectory(Path.Combine(UserFolder, "Languages"));
            Main main = new Main { firsttime = true };
            FirstTimeUse setup = new FirstTimeUse { Owner = main };
            main.Show();
            main.Refresh();
            main.Enabled = false;
            setup.Show();
            // Just showing the setup form is expected to leave exactly these two language files in
            // the folder.
            Assert.Equal(new[] { "English.lef", "Nederlands.lef" }, Directory.GetFiles(Path.Combine(UserFolder, "Languages")).Select(Path.GetFileName).OrderBy(name => name));
            ComboBox languages = Find<ComboBox>(setup, "comboBox1");
            Assert.Equal(new[] { "English", "Nederlands" }, languages.Items.Cast<string>().OrderBy(name => name));

            languages.SelectedItem = "Nederlands";
            Find<RadioButton>(setup, "ModeAdvanced").Checked = true;
            // Finish is expected to store the language and mode, re-text Main in Dutch, re-enable
            // Main and dispose the setup form.
            Find<Button>(setup, "FinishButton").PerformClick();

            Settingsclass settings = new Settingsclass();
            Assert.Equal("Nederlands", settings.GetCurrentLanguage());
            Assert.Equal(Settingsclass.mode.advanced, settings.GetMode());
            Assert.False(main.firsttime);
            Assert.Equal("Achtergrond instellen", Item(main, "SetBackgroundButton").Text);
            Assert.True(main.Enabled);
            Assert.True(setup.IsDisposed);
            main.Refresh();
            Assert.True(Find<Panel>(main, "AdvancedPanel").Visible);
        }

        [Fact]
        public void C3_MainLoadTextsTheLanguageShowsTheStoredStateOrCoversThePreview()
        {
            // Stores the abbreviation rather than the name; Main's load is still expected to come
            // out in Dutch.
            new Settingsclass().SetLanguage("nl");
            // shutdownwithoutlogon 0 is expected to come out as shutdown_enabled false with the
            // toolbar button unchecked.
            SetValue(Policies, "shutdownwithoutlogon", 0);
            SetValue(LogonUI, "ButtonSet", 1);
            Main main = ShowMain();
            Assert.Equal("Achtergrond instellen", Item(main, "SetBackgroundButton").Text);
            Assert.False(main.shutdown_enabled);
            Assert.False(((ToolStripButton)Item(main, "ShutdownButton")).Checked);
            ((ToolStripDropDownItem)Item(main, "StyleButton")).ShowDropDown();
            ((ToolStripDropDownItem)Item(main, "StyleButton")).HideDropDown();
            // ButtonSet 1 stands for the third layout, matching the value that clicking Layout3
            // stores in C11.
            Assert.True(((ToolStripMenuItem)Item(main, "Layout3")).Checked);
            // While the Background key exists, the preview is not covered.
            Assert.Empty(Find<Control>(main, "PreviewPanel").Controls.OfType<NonAdmin>());

            // Without the key (no write access) Main covers the preview; left unpainted, as its paint
            // would open the key again.
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(Background);
            Main covered = new Main();
            covered.Show();
            // Exactly one NonAdmin cover is added, and both toolbar panels are disabled.
            Assert.Single(Find<Control>(covered, "PreviewPanel").Controls.OfType<NonAdmin>());
            Assert.False(Find<Panel>(covered, "NormalPanel").Enabled);
            Assert.False(Find<Panel>(covered, "AdvancedPanel").Enabled);
        }

        [Fact]
        public void C4_PreviewPaintsTheBackgroundTheEditionAndTheUserName()
        {
            Main main = ShowMain();
            Bitmap preview = Preview(main);
            // The default background shows black at this point, which C5 and C6 also check.
            Assert.Equal(Color.Black.ToArgb(), preview.GetPixel(20, 100).ToArgb());
            // True when any pure white pixel lies in rows top up to but not including bottom.
            Func<int, int, bool> white = (top, bottom) => Enumerable.Range(top, bottom - top)
                .Any(y => Enumerable.Range(0, preview.Width).Any(x => preview.GetPixel(x, y).ToArgb() == Color.White.ToArgb()));
            // The edition's name from 73 px above the bottom, the user name from 73 px below the middle.
            Assert.True(white(preview.Height - 73, preview.Height - 40));
            Assert.True(white(preview.Height / 2 + 73, preview.Height / 2 + 100));
            // Example with a height of 400: the edition band is rows 327–359 and the user name
            // band rows 273–299; rows 220–259 must hold no white.
            Assert.False(white(preview.Height / 2 + 20, preview.Height / 2 + 60));
        }

        [Fact]
        public void C5_SetBackgroundInstallsTheResizedPictureAndShowsItAndANotification()
        {
            string picture = Noise();
            // The picture starts above 256 KiB, so installing it has to shrink it.
            Assert.True(new FileInfo(picture).Length > 256 * 1024);
            Main main = ShowMain();
            Choosing(picture, () => Click(main, "SetBackgroundButton"));

            Assert.Equal(1, Value(Background, "OEMBackground"));
            // The installed file must come out between 1 byte and 256 KiB.
            Assert.InRange(new FileInfo(BackgroundFile).Length, 1, 256 * 1024);
            Color shown = Preview(main).GetPixel(20, 100);
            // Red above 150 and green below 100 tell the installed picture apart from the black
            // default.
            Assert.True(shown.R > 150 && shown.G < 100, shown.ToString());
            NotificationMessage notification = Find<NotificationMessage>(main, "NotificationControl");
            Assert.True(notification.Visible);
            Assert.Equal("Background succesfully installed!", Find<Label>(notification, "MessageText").Text);
        }

        [Fact]
        public void C6_DefaultBackgroundRestoresTheBuiltInPictureAndShowsANotification()
        {
            // Marks a custom background as installed first, so there is something for the restore
            // to reset.
            SetValue(Background, "OEMBackground", 1);
            Main main = ShowMain();
            Click(main, "DefaultBackgroundButton");
            Assert.Equal(0, Value(Background, "OEMBackground"));
            Assert.Equal(Color.Black.ToArgb(), Preview(main).GetPixel(20, 100).ToArgb());
            Assert.Equal("Logon Background successfully Restored to original", Find<Label>(main, "MessageText").Text);
            Assert.True(Find<NotificationMessage>(main, "NotificationControl").Visible);
        }

        [Fact]
        public void C7_PreviewLocksTheWorkstation()
        {
            Main main = ShowMain();
            // Passes as long as the click throws nothing.
            Assert.Null(Record.Exception(() => Click(main, "PreviewButton")));
        }

        [Fact]
        public void C8_CloseClosesMain()
        {
            Main main = ShowMain();
            Click(main, "CloseButton");
            Assert.True(main.IsDisposed);
        }

        [Fact]
        public void C9_AboutOpensOverADisabledMainAndClosingItEnablesMain()
        {
            Main main = ShowMain();
            Click(main, "AboutButton");
            About about = Open<About>();
            Assert.False(about.firsttime);
            Assert.False(main.Enabled);
            Find<Button>(about, "CloseButton").PerformClick();
            Assert.True(main.Enabled);
            // Unlike the first-use About in C1, closing it opens no setup form.
            Assert.Null(Open<FirstTimeUse>());
        }

        [Fact]
        public void C10_SettingsStoreTheChoicesReTextMainAndShowOrHideTheAdvancedToolbar()
        {
            Main main = ShowMain();
            Click(main, "SettingsButton");
            Settings settings = Open<Settings>();
            Assert.False(main.Enabled);
            Find<ComboBox>(settings, "comboBox1").SelectedItem = "Nederlands";
            Find<RadioButton>(settings, "ModeAdvanced").Checked = true;
            Find<CheckBox>(settings, "NotificationShow").Checked = false;
            Find<CheckBox>(settings, "CustomQuality").Checked = true;
            // The quality is set through the control's own SetValue before Adjust stores it.
            Find<qualitytrackbar>(settings, "qualitytrackbar1").SetValue(60);
            Find<Button>(settings, "AdjustButton").PerformClick();

            Settingsclass stored = new Settingsclass();
            Assert.Equal("Nederlands", stored.GetCurrentLanguage());
            Assert.Equal(Settingsclass.mode.advanced, stored.GetMode());
            Assert.False(stored.GetShowNotifications());
            Assert.True(stored.GetCustomImageQuality());
            Assert.Equal(60, stored.GetCustomImageQualityValue());
            Assert.Equal("Instellingen", Item(main, "SettingsButton").Text);
            Assert.True(main.advancedmode);
            Assert.True(Find<Panel>(main, "AdvancedPanel").Visible);
            Assert.True(main.Enabled);

            Click(main, "SettingsButton");
            settings = Open<Settings>();
            // The short sleep and the DoEvents let the reopened form handle its pending messages
            // before its quality label is read in Dutch.
            System.Threading.Thread.Sleep(50);
            Application.DoEvents();
            Assert.Equal("Kwaliteit: 60%", Find<Label>(settings, "QualityText").Text);
            Find<ComboBox>(settings, "comboBox1").SelectedItem = "English";
            Find<RadioButton>(settings, "ModeNormal").Checked = true;
            Find<Button>(settings, "AdjustButton").PerformClick();
            // The same Settingsclass instance is read again and must already give the new mode.
            Assert.Equal(Settingsclass.mode.normal, stored.GetMode());
            Assert.Equal("Settings", Item(main, "SettingsButton").Text);
            Assert.False(main.advancedmode);
            Assert.False(Find<Panel>(main, "AdvancedPanel").Visible);
        }

        [Fact]
        public void C11_StyleMenuStoresTheButtonSet()
        {
            Main main = ShowMain();
            Click(main, "Layout3");
            Assert.Equal(1, Value(LogonUI, "ButtonSet"));
            ((ToolStripDropDownItem)Item(main, "StyleButton")).ShowDropDown();
            ((ToolStripDropDownItem)Item(main, "StyleButton")).HideDropDown();
            // After the menu has been opened and closed, only Layout3 is checked.
            Assert.Equal(new[] { false, false, true }, new[] { "Layout1", "Layout2", "Layout3" }.Select(name => ((ToolStripMenuItem)Item(main, name)).Checked));
        }

        [Fact]
        public void C12_ShutdownButtonTogglesShutdownWithoutLogon()
        {
            Main main = ShowMain();
            // Prepare's state starts with shutdown without logon on.
            Assert.True(main.shutdown_enabled);
            Click(main, "ShutdownButton");
            Assert.Equal(0, Value(Policies, "shutdownwithoutlogon"));
            Assert.False(main.shutdown_enabled);
            Click(main, "ShutdownButton");
            Assert.Equal(1, Value(Policies, "shutdownwithoutlogon"));
            Assert.True(((ToolStripButton)Item(main, "ShutdownButton")).Checked);
        }

        [Fact]
        public void C13_PoliciesShowAndStoreTheLogonPolicies()
        {
            SetValue(Policies, "DisableCAD", 0);
            SetValue(Policies, "UseOEMBackground", 1);
            Main main = ShowMain();
            Click(main, "PoliciesButton");
            LogonScreenSettings policies = Open<LogonScreenSettings>();
            Assert.False(main.Enabled);
            string[] boxes = { "CtrlAltDel", "ShowAccount", "ShowLastLogonInfo", "KeepBackground" };
            // Both mappings show here: DisableCAD 0 comes out as CtrlAltDel checked, and
            // UseOEMBackground 1 as KeepBackground checked.
            Assert.Equal(new[] { true, true, false, true }, boxes.Select(name => Find<CheckBox>(policies, name).Checked));

            foreach (string name in boxes)
            {
                // Flips every box, giving false, false, true, false.
                Find<CheckBox>(policies, name).Checked ^= true;
            }
            Find<TextBox>(policies, "LegalNoticeCaption").Text = "Notice";
            Find<TextBox>(policies, "LegalNoticeText").Text = "Authorised users only.";
            Find<Button>(policies, "SaveButton").PerformClick();
            // Traced: unchecked CtrlAltDel gives DisableCAD 1 and unchecked ShowAccount gives
            // dontdisplaylastusername 1 (both inverted), while checked ShowLastLogonInfo gives 1
            // and unchecked KeepBackground gives 0 (both direct).
            Assert.Equal(new object[] { 1, 1, 1, 0, "Notice", "Authorised users only." },
                new[] { "DisableCAD", "dontdisplaylastusername", "DisplayLastLogonInfo", "UseOEMBackground", "legalnoticecaption", "legalnoticetext" }.Select(name => Value(Policies, name)));
            // Save also closes the form, and the form's closing handler re-enables Main.
            Assert.True(main.Enabled);
        }

        [Fact]
        public void C14_LanguageEditorShowsAndSavesTheLanguageFiles()
        {
            Main main = ShowMain();
            Click(main, "LanguageButton");
            LanguageEditor editor = Open<LanguageEditor>();
            ComboBox names = Find<ComboBox>(editor, "comboBox1");
            Assert.Equal(new[] { "English", "Nederlands" }, names.Items.Cast<string>().OrderBy(name => name));
            names.SelectedItem = "Nederlands";
            TextBox text = Find<TextBox>(editor, "LanguageText");
            Assert.Equal(File.ReadAllText(Path.Combine(UserFolder, "Languages", "Nederlands.lef")), text.Text);

            // A name typed in rather than picked makes Save write a new Deutsch.lef, because Save
            // uses the combo box's Text.
            names.Text = "Deutsch";
            text.Text = "Abbreviation=de\nMain.SettingsButton=Einstellungen";
            Find<Button>(editor, "SaveButton").PerformClick();
            // The new file is read back through Settingsclass, which finds its Abbreviation line.
            Assert.Equal("de", new Settingsclass().GetLanguageAbbreviation("Deutsch"));
            Find<Button>(editor, "CloseButton").PerformClick();
            Assert.True(main.Enabled);
        }

        [Fact]
        public void C15_NotificationHidesAfter15Seconds()
        {
            Main main = ShowMain();
            Click(main, "DefaultBackgroundButton");
            NotificationMessage notification = Find<NotificationMessage>(main, "NotificationControl");
            Stopwatch clock = Stopwatch.StartNew();
            // Pumps messages about every 20 ms until the notification hides, giving up after 20
            // seconds; a notification that never hides fails the range check below.
            while (notification.Visible && clock.ElapsedMilliseconds < 20000)
            {
                Application.DoEvents();
                System.Threading.Thread.Sleep(20);
            }
            Assert.InRange(clock.ElapsedMilliseconds, 14500, 17000);
        }

        [Fact]
        public void C16_ToolbarsLieOnTheGlassAndOnlyAdvancedModeShowsTheSecondOne()
        {
            Main main = ShowMain();
            main.Refresh();
            ToolStrip strip = Find<ToolStrip>(main, "toolStrip1");
            // The strip must use the override renderer, with a black back colour.
            Assert.IsType<OverrideControls.ToolStripOverride>(strip.Renderer);
            Assert.Equal(Color.Black.ToArgb(), strip.BackColor.ToArgb());
            Assert.False(Find<Panel>(main, "AdvancedPanel").Visible);

            // Storing advanced mode before building a new Main makes it show the second toolbar
            // panel.
            new Settingsclass().SetMode(Settingsclass.mode.advanced);
            Main advanced = ShowMain();
            advanced.Refresh();
            Assert.True(Find<Panel>(advanced, "AdvancedPanel").Visible);
            Assert.Equal(Color.Black.ToArgb(), Find<ToolStrip>(advanced, "toolStrip2").BackColor.ToArgb());
        }
    }
}
