// The rules the jobs rest on: Config.dat and the .lef files (Settingsclass), the registry values
// (Registery), the background's size (ResizeImage) and the texts (Language).
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using Windows_7_Logon_Screen_Editor_Ultimate.Classes;
using Windows_7_Logon_Screen_Editor_Ultimate.Forms;
using Xunit;
using static Windows_7_Logon_Screen_Editor_Ultimate.Tests.Machine;
using Type = Registery.Registery.Type;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Tests
{
    /// <summary>
    /// xUnit makes a new instance for each test, so the constructor and Dispose wrap every test and
    /// no state carries over between them.
    /// </summary>
    public class RuleTests : IDisposable
    {
        readonly Settingsclass settings;
        readonly Registery.Registery registery;
        readonly string config = Path.Combine(UserFolder, "Config.dat");

        public RuleTests()
        {
            // Prepare runs before the objects under test are made, so they meet fresh registry
            // keys and a per-user folder holding the shipped Config.dat and language files.
            Prepare();
            settings = new Settingsclass();
            registery = new Registery.Registery();
        }

        public void Dispose()
        {
            // CloseAll disposes every open form, then rethrows the first exception the message
            // loop caught, so a failure inside a form still fails the test.
            CloseAll();
        }

        [Fact]
        public void SettingsRewriteOnlyTheirOwnLineOfConfigAndReadItBack()
        {
            string[] before = File.ReadAllLines(config);
            settings.SetLanguage("nl");
            settings.SetMode(Settingsclass.mode.advanced);
            settings.SetShowNotifications(false);
            settings.SetCustomQuality(true);
            settings.SetCustomImageQualityValue(55);

            string[] after = File.ReadAllLines(config);
            // The first five lines of the shipped Config.dat must survive. Each setter should
            // rewrite only its own line, leaving exactly these five lines after them, in this
            // order.
            Assert.Equal(before.Take(5), after.Take(5));
            Assert.Equal(new[] { "Language=nl", "Mode=Advanced", "Notifications=False", "CustomImageQualityEnabled=True", "CustomImageQuality=55" }, after.Skip(5));
            // The abbreviation "nl" is read back as the name of its language file, "Nederlands".
            Assert.Equal("Nederlands", settings.GetCurrentLanguage());
            Assert.Equal(Settingsclass.mode.advanced, settings.GetMode());
            Assert.False(settings.GetShowNotifications());
            Assert.True(settings.GetCustomImageQuality());
            Assert.Equal(55, settings.GetCustomImageQualityValue());
        }

        [Fact]
        public void ConfigWithoutTheKeysReadsAsTheDefaults()
        {
            // Language is kept, Mode and Notifications hold values the setters never write, and
            // both quality keys are missing. The defaults expected are normal mode, notifications
            // on, custom quality enabled and a quality value of 0.
            File.WriteAllText(config, "[Configuration]\nLanguage=en\nMode=Expert\nNotifications=Yes");
            Assert.Equal(Settingsclass.mode.normal, settings.GetMode());
            Assert.True(settings.GetShowNotifications());
            Assert.True(settings.GetCustomImageQuality());
            Assert.Equal(0, settings.GetCustomImageQualityValue());
        }

        [Fact]
        public void LanguagesMapBetweenFileNameAndAbbreviation()
        {
            Assert.Equal("nl", settings.GetLanguageAbbreviation("Nederlands"));
            Assert.Equal("English", settings.GetCurrentLanguage());
            // An abbreviation with no language file behind it makes GetCurrentLanguage return
            // null.
            settings.SetLanguage("xx");
            Assert.Null(settings.GetCurrentLanguage());
        }

        [Fact]
        public void CtrlAltDelAndShowAccountAreStoredInverted()
        {
            // Prepare leaves the Policies key empty, so these are the answers when neither value
            // exists.
            Assert.False(registery.GetCtrlAltDelConfig());
            Assert.True(registery.GetShowAccount());
            registery.SetCtrlAltDelConfig(true);
            registery.SetShowAccount(false);
            // Both are inverted: asking for Ctrl+Alt+Del writes DisableCAD=0, and hiding the
            // account writes dontdisplaylastusername=1.
            Assert.Equal(0, Value(Policies, "DisableCAD"));
            Assert.Equal(1, Value(Policies, "dontdisplaylastusername"));
            Assert.True(registery.GetCtrlAltDelConfig());
            Assert.False(registery.GetShowAccount());
        }

        [Fact]
        public void StylesAreStoredAsButtonSet()
        {
            Assert.Equal(Type.type1, registery.GetshadowType());
            // The pairs map styles to ButtonSet values: type1 is 2, type2 is 0 and type3 is 1.
            // Prepare deletes ButtonSet, so type1 is also what is read when the value is absent.
            foreach (Tuple<Type, int> style in new[] { Tuple.Create(Type.type1, 2), Tuple.Create(Type.type2, 0), Tuple.Create(Type.type3, 1) })
            {
                registery.SetshadowType(style.Item1);
                Assert.Equal(style.Item2, Value(LogonUI, "ButtonSet"));
                Assert.Equal(style.Item1, registery.GetshadowType());
            }
        }

        [Fact]
        public void TheCurrentLogonImageIsTheFileOnlyWhileOEMBackgroundIsOneAndTheFileHoldsAPicture()
        {
            // BackgroundFile is a rooted path, so the picture lands where Registery looks for it.
            Directory.CreateDirectory(Path.GetDirectoryName(BackgroundFile));
            using (FileStream file = File.Create(BackgroundFile))
            {
                new Bitmap(64, 48).Save(file, System.Drawing.Imaging.ImageFormat.Jpeg);
            }
            // OEMBackground is still 0 from Prepare, so a 1024x768 image comes back instead of the
            // 64x48 file.
            Assert.Equal(new Size(1024, 768), registery.GetCurrentLogonImage().Size);
            SetValue(Background, "OEMBackground", 1);
            Assert.Equal(new Size(64, 48), registery.GetCurrentLogonImage().Size);
            // An empty file holds no picture, so the 1024x768 image returns even though
            // OEMBackground is 1.
            File.WriteAllText(BackgroundFile, "");
            Assert.Equal(new Size(1024, 768), registery.GetCurrentLogonImage().Size);
            registery.RestoreLogonImage();
            Assert.Equal(0, Value(Background, "OEMBackground"));
        }

        [Fact]
        public void ResizedBackgroundFillsTheScreenInAtMost256KB()
        {
            // Noise gives a 1600x1200 JPEG well over 256 KB. The result must match the primary
            // screen size and be between 1 byte and 262144 bytes.
            MemoryStream resized = new ResizeImage().resizeImageToPropperSizeAndSave(Noise());
            Assert.InRange(resized.Length, 1, 256 * 1024);
            Assert.Equal(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Size, Image.FromStream(resized).Size);
        }

        [Fact]
        public void CustomQualityIsKeptWhateverTheSize()
        {
            string noise = Noise();
            settings.SetCustomQuality(true);
            settings.SetCustomImageQualityValue(100);
            // With custom quality on, quality 100 is expected to exceed 256 KB, which shows the
            // size cap is not applied. Quality 10 must then come in under a quarter of that size.
            long best = new ResizeImage().resizeImageToPropperSizeAndSave(noise).Length;
            settings.SetCustomImageQualityValue(10);
            long poor = new ResizeImage().resizeImageToPropperSizeAndSave(noise).Length;
            Assert.True(best > 256 * 1024, best.ToString());
            Assert.True(poor < best / 4, poor + " " + best);
        }

        [Fact]
        public void TextsAreLookedUpForTheFormByName()
        {
            settings.SetLanguage("nl");
            Language language = new Language();
            // A lookup is keyed by form as well as control name, so QualityText, which belongs to
            // Settings, gives null for Main.
            Assert.Equal("Kies een achtergrond", language.GetControlText(new Main(), "OpenBackgroundDialogTitle"));
            Assert.Equal("Kwaliteit:", language.GetControlText(new Settings(), "QualityText"));
            Assert.Null(language.GetControlText(new Main(), "QualityText"));

            Main main = new Main();
            // SetControlText covers the form title and the tool strip items, including drop-down
            // items such as Layout3.
            language.SetControlText(main);
            Assert.Equal(new[] { "Windows 7 Account Screen Editor", "Sluiten", "Donkere schaduwen, doorzichtige knoppen" },
                new[] { main.Text, Item(main, "CloseButton").Text, Item(main, "Layout3").Text });
            Settings dialog = new Settings();
            language.SetControlText(dialog);
            // Settings has its own CloseButton, a Button rather than a tool strip item, with its
            // own text.
            Assert.Equal(new[] { "Instellingen", "&Annuleren" }, new[] { dialog.Text, Find<System.Windows.Forms.Button>(dialog, "CloseButton").Text });
        }
    }
}
