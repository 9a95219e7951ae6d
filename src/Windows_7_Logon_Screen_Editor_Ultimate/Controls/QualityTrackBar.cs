/*
 * Horizontal percentage slider: the picture box is stretched from the left edge to the pointer,
 * and its width relative to the control becomes value, from 0 to 100. A click sets the width at
 * once, and a drag does so while down is held between MouseDown and MouseUp, on either the control
 * or the picture box.
 */
using System.Drawing;
using System.Windows.Forms;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Controls
{
    public partial class qualitytrackbar : UserControl
    {
        /// <summary>
        /// Current percentage. Set it through SetValue so the bar matches.
        /// </summary>
        public int value = 0;
        bool down = false;
        int beginx;
        public qualitytrackbar()
        {
            InitializeComponent();
        }
        public void SetValue(int val)
        {
            value = val;
            // Scales the percentage to Width minus 3. With the default width of 297, SetValue(50)
            // gives 50 * 294 / 100 = 147 pixels. There is no clamping here, so values above 100
            // widen the bar past the control.
            pictureBox1.Size = new Size(val * (this.Width - 3) / 100, pictureBox1.Size.Height);
        }
        private void qualitytrackbar_MouseClick(object sender, MouseEventArgs e)
        {
            pictureBox1.Size = new System.Drawing.Size(e.X, pictureBox1.Size.Height);
            // Inverse of SetValue: a click at X 147 on a 297-wide control gives 147 / 294 * 100 =
            // 50, and the cast truncates any fraction.
            int val = (int)((double)pictureBox1.Size.Width / (this.Width - 3) * 100.0);
            if (val > 100)
            {
                val = 100;
            }
            value = val;
        }

        private void qualitytrackbar_MouseDown(object sender, MouseEventArgs e)
        {
            down = true;
        }

        private void qualitytrackbar_MouseUp(object sender, MouseEventArgs e)
        {
            down = false;
        }

        private void qualitytrackbar_MouseMove(object sender, MouseEventArgs e)
        {
            if (down == true)
            {
                // A pointer past the right edge gives the full width, so a fast drag reaches 100.
                pictureBox1.Size = new System.Drawing.Size(System.Math.Min(e.X, this.Width), pictureBox1.Size.Height);
                int val = (int)((double)pictureBox1.Size.Width / (this.Width - 3) * 100.0);
                if (val > 100)
                {
                    val = 100;
                }
                value = val;
            }
        }

        private void pictureBox1_MouseClick(object sender, MouseEventArgs e)
        {
            // The picture box sits at (0, 0), so its own X coordinate equals the control's and the
            // same formula applies.
            pictureBox1.Size = new System.Drawing.Size(e.X, pictureBox1.Size.Height);
            int val = (int)((double)pictureBox1.Size.Width / (this.Width - 3) * 100.0);
            if (val > 100)
            {
                val = 100;
            }
            value = val;
        }

        private void pictureBox1_MouseMove(object sender, MouseEventArgs e)
        {
            if (down == true)
            {
                pictureBox1.Size = new System.Drawing.Size(System.Math.Min(e.X, this.Width), pictureBox1.Size.Height);
                int val = (int)((double)pictureBox1.Size.Width / (this.Width - 3) * 100.0);
                if (val > 100)
                {
                    val = 100;
                }
                value = val;
            }
        }

        private void pictureBox1_MouseDown(object sender, MouseEventArgs e)
        {
            down = true;
        }

        private void pictureBox1_MouseUp(object sender, MouseEventArgs e)
        {
            down = false;
        }
    }
}
