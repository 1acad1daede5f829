/*
 * Tests that the main window's colour swatches repaint the window, save the colour to the
 * MainProgram .mcf file under the application's Config folder, and restore it on the next start.
 * The constructor deletes that Config folder before each test, so every test starts with no stored
 * settings.
 */
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace WinMaster.Tests
{
    public class MainWindowTests
    {
        /// <summary>
        /// The path has no extension. One lookup adds ".mcf" and another ".MCF", and both are
        /// expected to reach the same file.
        /// </summary>
        private static readonly string Config = Application.StartupPath + "\\Config\\MainProgram";

        public MainWindowTests()
        {
            if (Directory.Exists(Path.Combine(Application.StartupPath, "Config")))
            {
                Directory.Delete(Path.Combine(Application.StartupPath, "Config"), true);
            }
        }

        private static Form_Main Start()
        {
            Form_Main Window = new Form_Main();
            // Show raises the form's Load event, so anything set up there is in place before the
            // asserts run.
            Window.Show();
            return Window;
        }

        [Fact]
        public void ABackSwatchStoresItsColourRepaintsAndStaysForTheNextStart()
        {
            Color Chosen;
            using (Form_Main Window = Start())
            {
                Chosen = Window.button17.BackColor;
                // Clicking button17 must repaint the form in that swatch's colour and store its
                // channels together with index 4.
                Window.button17.PerformClick();
                Assert.Equal(Chosen.ToArgb(), Window.BackColor.ToArgb());
                Assert.Equal(Chosen.G.ToString(), Class_Function.Public_GetMCFValue("BackColorStyle", "ColorG", "", false, Config + ".mcf"));
                Assert.Equal("4", Class_Function.Public_GetMCFValue("BackColorStyle", "ColorIndex", "", false, Config + ".MCF"));
            }
            // A second window, built after the first is disposed, must read the stored colour
            // back.
            using (Form_Main Window = Start())
            {
                Assert.Equal(Chosen.ToArgb(), Window.BackColor.ToArgb());
                // The chosen swatch gets a white border. Other back swatches, such as button14,
                // get a border in the background colour.
                Assert.Equal(Color.White.ToArgb(), Window.button17.FlatAppearance.BorderColor.ToArgb());
                Assert.Equal(Chosen.ToArgb(), Window.button14.FlatAppearance.BorderColor.ToArgb());
            }
        }

        [Fact]
        public void AnAccentSwatchStoresItsColourRepaintsAndStaysForTheNextStart()
        {
            Color Chosen;
            using (Form_Main Window = Start())
            {
                Chosen = Window.button24.BackColor;
                Window.button24.PerformClick();
                // The accent colour shows as button1's text colour.
                Assert.Equal(Chosen.ToArgb(), Window.Controls["button1"].ForeColor.ToArgb());
                Assert.Equal(Chosen.B.ToString(), Class_Function.Public_GetMCFValue("OtherColorStyle", "ColorB", "", false, Config + ".mcf"));
            }
            using (Form_Main Window = Start())
            {
                Assert.Equal(Chosen.ToArgb(), Window.Controls["button1"].ForeColor.ToArgb());
                Assert.Equal(Color.White.ToArgb(), Window.button24.FlatAppearance.BorderColor.ToArgb());
                // Accent swatches that were not chosen take the window's background colour as
                // their border.
                Assert.Equal(Window.BackColor.ToArgb(), Window.button32.FlatAppearance.BorderColor.ToArgb());
            }
        }

        [Fact]
        public void AStoredBackColourAbove205StartsInTheDefault()
        {
            Class_Function.Public_GetColorStyle_BackColor();
            // Storing ColorR as 206, one past the 205 in the test name, must make the window fall
            // back to the default background 44,44,44.
            Class_Function.Public_WriteMCFValue("BackColorStyle", "ColorR", "206", "Config", false, Config + ".mcf");
            using (Form_Main Window = Start())
            {
                Assert.Equal(Color.FromArgb(44, 44, 44).ToArgb(), Window.BackColor.ToArgb());
            }
        }
    }
}
