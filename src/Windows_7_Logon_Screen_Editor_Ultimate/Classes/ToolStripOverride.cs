/*
 * Renderer for the main window's tool strips: the system look without the border, so the strips
 * lie flat on the glass or on the Aero_noGlass image.
 */
using System.Windows.Forms;

namespace OverrideControls
{
    class ToolStripOverride : ToolStripSystemRenderer
    {
        protected override void OnRenderToolStripBorder(ToolStripRenderEventArgs e)
        {
        }
    }
}
