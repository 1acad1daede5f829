using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;
using Xunit;

// The tests share one configuration folder, one registry and one display.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace WinMaster.Tests
{
    /// <summary>
    /// Answers, as a user would, each dialog of type T that opens while it lives.
    /// </summary>
    internal sealed class DialogAnswer<T> : IDisposable where T : Form
    {
        private readonly Action<T> Answer;
        private Form Answered;

        public DialogAnswer(Action<T> answer)
        {
            Answer = answer;
            Application.Idle += OnIdle;
        }

        private void OnIdle(object sender, EventArgs e)
        {
            foreach (Form Open in Application.OpenForms)
            {
                if (Open is T && Open.Visible && Open != Answered)
                {
                    Answered = Open;
                    Answer((T)Open);
                    return;
                }
            }
        }

        public void Dispose()
        {
            Application.Idle -= OnIdle;
        }
    }

    internal static class TestFiles
    {
        public static string NewFolder()
        {
            return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName;
        }

        /// <summary>
        /// A red picture, which the icon loaders read as a file of one icon.
        /// </summary>
        public static string RedPicture(string Folder)
        {
            string Picture = Path.Combine(Folder, "an.ico");
            using (Bitmap Red = new Bitmap(32, 32))
            {
                using (Graphics Paint = Graphics.FromImage(Red))
                {
                    Paint.Clear(Color.Red);
                }
                Red.Save(Picture, ImageFormat.Png);
            }
            return Picture;
        }
    }
}
