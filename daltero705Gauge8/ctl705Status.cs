namespace daltero705Gauge8
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    public delegate void DenemeEventHandler(object flashCommand, object flashArgs);

    /// <summary>
    /// The device's operating mode and LEDs, with the Auto, Off, Test and Load test buttons. A
    /// button raises Deneme with its command ("flashAuto", "flashOff", "flashTest",
    /// "flashLoadTest"); setStatus shows what the device reports.
    /// </summary>
    public class ctl705Status : Control
    {
        private static readonly string[] commands = { "flashAuto", "flashOff", "flashTest", "flashLoadTest" };
        private readonly Button[] buttons = new Button[4];
        private byte led1, led2;

        public event DenemeEventHandler Deneme;

        public ctl705Status()
        {
            DoubleBuffered = true;
            ResizeRedraw = true;
            string[] texts = { "AUTO", "OFF", "TEST", "LOAD TEST" };
            for (int i = 0; i < 4; i++)
            {
                string command = commands[i];
                buttons[i] = new Button { Text = texts[i], UseVisualStyleBackColor = false };
                buttons[i].Click += (s, e) => { if (Deneme != null) Deneme(command, EventArgs.Empty); };
            }
            Controls.AddRange(buttons);
        }

        /// <summary>
        /// Lights the button of the mode whose bit is set in status (0x10 Auto, 0x20 Off, 0x40
        /// Test, 0x80 Load test, the bits of the mode command) and the LEDs whose bits are set in
        /// led1 (top row) and led2 (bottom row), bit 0 leftmost.
        /// </summary>
        public void setStatus(byte status, byte led1, byte led2)
        {
            this.led1 = led1;
            this.led2 = led2;
            for (int i = 0; i < 4; i++)
                buttons[i].BackColor = (status & (0x10 << i)) != 0 ? Color.LimeGreen : SystemColors.Control;
            Invalidate();
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            int h = Math.Min(30, Height / 3), w = (Width - 10) / 4;
            for (int i = 0; i < 4; i++)
                buttons[i].SetBounds(2 + i * (w + 2), Height - h - 2, w, h);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            float rowH = (Height - Math.Min(30, Height / 3) - 4) / 2f, cell = (Width - 4) / 8f, d = Math.Max(2f, Math.Min(rowH, cell) * 0.6f);
            for (int row = 0; row < 2; row++)
                for (int bit = 0; bit < 8; bit++)
                {
                    bool lit = ((row == 0 ? led1 : led2) & (1 << bit)) != 0;
                    float x = 2 + cell * bit + (cell - d) / 2, y = rowH * row + (rowH - d) / 2 + 2;
                    e.Graphics.FillEllipse(lit ? Brushes.Red : Brushes.DimGray, x, y, d, d);
                    e.Graphics.DrawEllipse(Pens.Black, x, y, d, d);
                }
        }
    }
}
