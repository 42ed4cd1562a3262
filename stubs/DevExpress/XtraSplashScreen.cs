// Plain stand-in for the DevExpress.XtraSplashScreen namespace (DevExpress WinForms suite, not
// served): the skin splash screen is a small borderless window with the image and texts given.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraSplashScreen
{
    public enum SplashFormStartPosition { Default, Manual }

    public static class SplashScreenManager
    {
        private static Form splash;

        public static bool IsSplashFormVisible => splash != null && !splash.IsDisposed && splash.Visible;

        public static void ShowSkinSplashScreen(Image logoImage, string title, string subtitle, string footer, string loading, Form parentForm,
            bool useFadeIn, bool useFadeOut, bool throwExceptionIfAlreadyOpened)
        {
            ShowSkinSplashScreen(logoImage, title, subtitle, footer, loading, parentForm, useFadeIn, useFadeOut, throwExceptionIfAlreadyOpened, SplashFormStartPosition.Default, Point.Empty);
        }

        /// <summary>
        /// This stub ignores parentForm, both fade flags, startPos and location, and always shows a
        /// topmost form centred on the screen on the calling thread; DevExpress runs its splash
        /// form on a thread of its own.
        /// </summary>
        public static void ShowSkinSplashScreen(Image logoImage, string title, string subtitle, string footer, string loading, Form parentForm,
            bool useFadeIn, bool useFadeOut, bool throwExceptionIfAlreadyOpened, SplashFormStartPosition startPos, object location)
        {
            if (IsSplashFormVisible)
            {
                if (throwExceptionIfAlreadyOpened) throw new InvalidOperationException("Splash screen is already opened.");
                return;
            }
            var f = new Form { FormBorderStyle = FormBorderStyle.None, StartPosition = FormStartPosition.CenterScreen, ShowInTaskbar = false, TopMost = true, Size = new Size(420, 260), BackColor = Color.White };
            if (logoImage != null) f.Controls.Add(new PictureBox { Image = logoImage, SizeMode = PictureBoxSizeMode.Zoom, Dock = DockStyle.Fill });
            f.Controls.Add(new Label { Text = (title + Environment.NewLine + subtitle + Environment.NewLine + loading).Trim(), Dock = DockStyle.Bottom, Height = 60, TextAlign = ContentAlignment.MiddleCenter });
            f.Controls.Add(new Label { Text = footer, Dock = DockStyle.Bottom, Height = 20, TextAlign = ContentAlignment.MiddleCenter });
            splash = f;
            f.Show();
            f.Refresh();
        }

        public static void CloseForm() { CloseForm(false); }

        public static void CloseForm(bool throwExceptionIfAlreadyClosed)
        {
            if (!IsSplashFormVisible)
            {
                if (throwExceptionIfAlreadyClosed) throw new InvalidOperationException("Splash screen is already closed.");
                return;
            }
            splash.Close();
            splash.Dispose();
            splash = null;
        }
    }
}
