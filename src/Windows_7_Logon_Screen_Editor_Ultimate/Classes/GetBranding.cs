/*
 * The edition name that the logon screen shows at its bottom, e.g. "Windows 7 Ultimate": the
 * ProductName value of the machine's Windows NT CurrentVersion key, drawn in white on a transparent
 * bitmap just large enough for the text.
 */
using System;
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;
using Microsoft.Win32;

namespace Branding
{
    class GetBranding
    {
        public Image GetImageBranding()
        {
            string edition = Convert.ToString(Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\Windows NT\\CurrentVersion").GetValue("ProductName"));
            Font font = new Font("Segoe UI", 20);
            Size size = TextRenderer.MeasureText(edition, font);
            Bitmap branding = new Bitmap(size.Width, size.Height);
            Graphics graphics = Graphics.FromImage(branding);
            graphics.TextRenderingHint = TextRenderingHint.AntiAlias;
            graphics.DrawString(edition, font, Brushes.White, 0, 0);
            graphics.Dispose();
            return branding;
        }
    }
}
