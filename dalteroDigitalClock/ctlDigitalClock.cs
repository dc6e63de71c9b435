/*
 * Shows a time as HH:mm:ss by painting "88:88:88" in ForeColor as unlit segments and then the
 * current text in red on top, with a bold monospace font sized to fit. Until setTime is called,
 * the text is dashes.
 */
namespace dalteroDigitalClock
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// The device's time as HH:mm:ss in lit digits over unlit ones drawn in ForeColor, LED style.
    /// Shows dashes until setTime is called.
    /// </summary>
    public class ctlDigitalClock : Control
    {
        private string shown = "--:--:--";

        public ctlDigitalClock()
        {
            DoubleBuffered = true;
            ResizeRedraw = true;
            BackColor = Color.Black;
            ForeColor = Color.FromArgb(64, 0, 0);
        }

        public void setTime(int hour, int minute, int second)
        {
            // Each part is zero-padded to two digits but not range-checked: 7, 5, 3 gives
            // "07:05:03".
            shown = string.Format("{0:00}:{1:00}:{2:00}", hour, minute, second);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            // The font is 80% of the height or the width over eight characters times 0.62,
            // whichever is smaller, and at least 4 pixels: width 248 gives 50.
            float size = Math.Max(4f, Math.Min(Height * 0.8f, Width / (shown.Length * 0.62f)));
            using (var font = new Font(FontFamily.GenericMonospace, size, FontStyle.Bold, GraphicsUnit.Pixel))
            using (var unlit = new SolidBrush(ForeColor))
            using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
            {
                // The monospace font keeps the characters in the same cells, so the red digits
                // land exactly on the unlit eights.
                e.Graphics.DrawString("88:88:88", font, unlit, ClientRectangle, sf);
                e.Graphics.DrawString(shown, font, Brushes.Red, ClientRectangle, sf);
            }
        }
    }
}
