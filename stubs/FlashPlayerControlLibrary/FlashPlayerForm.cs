// Stand-in for the player control library (see the README): the borderless window that plays a
// movie. It paints the same plain frame as FlashPlayerControl; per-pixel translucency belongs to
// the renderer and is not rebuilt. Mono's window system does not move a window whose hit test
// answers HTCAPTION, as Windows does, so this form does that itself.
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace FlashPlayerControlLibrary
{
    public class FlashPlayerForm : Form
    {
        const int WM_NCHITTEST = 0x84, HTCAPTION = 2;
        readonly MoviePlayer player;
        Size? dragOffset;

        public FlashPlayerForm()
        {
            FormBorderStyle = FormBorderStyle.None;
            StartPosition = FormStartPosition.Manual;
            DoubleBuffered = true;
            player = new MoviePlayer(this, url => null, url => null);
        }

        public static bool IsTransparentModeAvailable()
        {
            return OSFeature.Feature.IsPresent(OSFeature.LayeredWindows);
        }

        public void PutMovieFromStream(Stream stream) { player.Put(stream); }

        public void FlashMethod_Play() { player.Play(); }

        /// <summary>A left press where the hit test answers HTCAPTION drags the window.</summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
            Point at = MousePosition;
            Message hitTest = Message.Create(Handle, WM_NCHITTEST, IntPtr.Zero, (IntPtr)(at.Y << 16 | at.X & 0xFFFF));
            WndProc(ref hitTest);
            // Under a window manager that reparents, Mono may give Location relative to the frame; PointToScreen asks X.
            if (e.Button == MouseButtons.Left && hitTest.Result == (IntPtr)HTCAPTION) dragOffset = new Size(at - (Size)PointToScreen(Point.Empty));
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            if (dragOffset != null) Location = MousePosition - dragOffset.Value;
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            dragOffset = null;
            base.OnMouseUp(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            player.Paint(e.Graphics);
            base.OnPaint(e);
        }
    }
}
