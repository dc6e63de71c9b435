namespace dalteroDigitalDate
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// The device's date as dd.MM.yyyy in lit digits over unlit ones drawn in ForeColor, LED style.
    /// Shows dashes until setDate is called.
    /// </summary>
    public class ctlDigitalDate : Control
    {
        private string shown = "--.--.----";

        public ctlDigitalDate()
        {
            DoubleBuffered = true;
            ResizeRedraw = true;
            BackColor = Color.Black;
            ForeColor = Color.FromArgb(64, 0, 0);
        }

        /// <summary>A year below 100 (the device's two-digit year) counts from 2000.</summary>
        public void setDate(int day, int month, int year)
        {
            shown = string.Format("{0:00}.{1:00}.{2:0000}", day, month, year < 100 ? 2000 + year : year);
            Invalidate();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            float size = Math.Max(4f, Math.Min(Height * 0.8f, Width / (shown.Length * 0.62f)));
            using (var font = new Font(FontFamily.GenericMonospace, size, FontStyle.Bold, GraphicsUnit.Pixel))
            using (var unlit = new SolidBrush(ForeColor))
            using (var sf = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center })
            {
                e.Graphics.DrawString("88.88.8888", font, unlit, ClientRectangle, sf);
                e.Graphics.DrawString(shown, font, Brushes.Red, ClientRectangle, sf);
            }
        }
    }
}
