/*
 * Tests that open the program's modal dialogs through Class_Function and answer them with
 * DialogAnswer, which acts on each dialog once it is visible during the idle loop. Each test
 * checks the string the helper returns and, where it matters, the images the dialog was given.
 */
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace WinMaster.Tests
{
    public class DialogTests
    {
        [Fact]
        public void MessageBoxReturnsTheButtonClickedAndShowsThePictureOfItsType()
        {
            // Type names are matched without regard to case, and an unknown type ("other") shows
            // no picture.
            foreach (string Type in new[] { "error", "Info", "QUES", "GanTan", "other" })
            {
                Image Shown = null;
                using (new DialogAnswer<Form_MessageBoxDialog>(Box => { Shown = Box.pictureBox_Image.Image; Box.button_B2.PerformClick(); }))
                {
                    // Clicking button_B2 must make the helper return "B2".
                    Assert.Equal("B2", Class_Function.PublicDialog_MessageBox("Title", "Info", Type, true, true, "Yes", "No", false, "", 0, 0, 0, 0, true));
                }
                Assert.Equal(Type != "other", Shown != null);
            }
            // Closing the box without pressing a button gives an empty string.
            using (new DialogAnswer<Form_MessageBoxDialog>(Box => Box.Close()))
            {
                Assert.Equal("", Class_Function.PublicDialog_MessageBox("Title", "Info", "info", true, true, "Yes", "No", false, "", 0, 0, 0, 0, true));
            }
        }

        [Fact]
        public void TwoTasksChooseReturnsTheTaskClickedWithTheTasksPictures()
        {
            string Picture = TestFiles.RedPicture(TestFiles.NewFolder());
            Bitmap First = null, Second = null;
            using (new DialogAnswer<Form_TwoTasksChooseDialog>(Dialog =>
            {
                First = (Bitmap)Dialog.imageList1.Images[0];
                Second = (Bitmap)Dialog.imageList1.Images[1];
                Dialog.button2.PerformClick();
            }))
            {
                // Of the three icon arguments, only the last names a missing file. The test
                // expects imageList1 to hold a red image first and a transparent one second.
                Assert.Equal("2", Class_Function.PublicDialog_TwoTasksChoose("Task", "Info", Picture + ",0", "One", "First", Picture + ",0", "Two", "Second", Path.GetDirectoryName(Picture) + "/none.ico,0", false, "", 0, 0, 800, 600));
            }
            // The images are sampled after the dialog has closed, at the centre of the 32 by 32
            // list size.
            Assert.Equal(Color.Red.ToArgb(), First.GetPixel(16, 16).ToArgb());
            Assert.Equal(0, Second.GetPixel(16, 16).A);
        }

        [Fact]
        public void ChooseIconReturnsTheFileAndIndexConfirmed()
        {
            using (new DialogAnswer<Form_ChooseIconDialog>(Dialog =>
            {
                Dialog.Controls["textBox_File"].Text = "/usr/share/icons/app.dll";
                ((NumericUpDown)Dialog.Controls["numericUpDown_Index"]).Value = 3;
                ((Button)Dialog.Controls["button_OK"]).PerformClick();
            }))
            {
                // Confirming joins the file and the index as "path,index".
                Assert.Equal("/usr/share/icons/app.dll,3", Class_Function.PublicDialog_ChooseIconFormResourcesFile(0, 0, 800, 600));
            }
            using (new DialogAnswer<Form_ChooseIconDialog>(Dialog => ((Button)Dialog.Controls["button_Cancel"]).PerformClick()))
            {
                // Cancelling still returns the comma and index 0, with an empty path.
                Assert.Equal(",0", Class_Function.PublicDialog_ChooseIconFormResourcesFile(0, 0, 800, 600));
            }
        }
    }
}
