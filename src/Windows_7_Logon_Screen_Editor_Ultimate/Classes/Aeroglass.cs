/*
 * Aero glass through the Desktop Window Manager: isaeroenabled tells whether desktop composition is
 * on, and SetAeroGlass extends the glass frame into a window's client area by the given margins.
 */
using System;
using System.Runtime.InteropServices;

namespace Aero
{
    class Aeroglass
    {
        [StructLayout(LayoutKind.Sequential)]
        struct MARGINS
        {
            public int cxLeftWidth;
            public int cxRightWidth;
            public int cyTopHeight;
            public int cyBottomHeight;
        }

        [DllImport("dwmapi.dll")]
        static extern int DwmIsCompositionEnabled(out bool enabled);

        [DllImport("dwmapi.dll")]
        static extern int DwmExtendFrameIntoClientArea(IntPtr hWnd, ref MARGINS margins);

        public bool isaeroenabled()
        {
            bool enabled;
            DwmIsCompositionEnabled(out enabled);
            return enabled;
        }

        public void SetAeroGlass(IntPtr handle, int left, int right, int top, int bottom)
        {
            MARGINS margins = new MARGINS();
            margins.cxLeftWidth = left;
            margins.cxRightWidth = right;
            margins.cyTopHeight = top;
            margins.cyBottomHeight = bottom;
            DwmExtendFrameIntoClientArea(handle, ref margins);
        }
    }
}
