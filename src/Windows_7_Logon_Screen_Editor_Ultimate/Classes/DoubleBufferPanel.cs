/*
 * Panel that paints only during WM_PAINT, draws through an off-screen buffer and repaints fully on
 * resize, so redrawing its contents does not flicker.
 */
using System.Windows.Forms;

namespace Windows_7_Logon_Screen_Editor_Ultimate.Classes
{
    public class DoubleBufferPanel : Panel
    {
        public DoubleBufferPanel() : base()
        {
            DoubleBuffered = true;
            SetStyle(
                    ControlStyles.UserPaint |
                    ControlStyles.ResizeRedraw |
                    ControlStyles.AllPaintingInWmPaint |
                    ControlStyles.OptimizedDoubleBuffer,
                    true);
            UpdateStyles();
        }
    }
}
