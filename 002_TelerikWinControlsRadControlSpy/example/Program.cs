// Example: a window holding the crosshair selector, with a red SpyBorderForm outlining a panel of it.
namespace Telerik.WinControls.RadControlSpy.Example
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    internal static class Program
    {
        [STAThread]
        private static void Main()
        {
            Application.EnableVisualStyles();
            // The window is placed manually at (40, 40) so its position is known before the border
            // form is first positioned against it.
            Form main = new Form { Text = "RadControlSpy example", ClientSize = new Size(360, 220), StartPosition = FormStartPosition.Manual, Location = new Point(40, 40) };
            ElementSelectorTool selector = new ElementSelectorTool { Location = new Point(20, 20), Size = new Size(60, 60) };
            Label hint = new Label { Text = "Press on the crosshair: dragging = False", Location = new Point(100, 40), AutoSize = true };
            // Both handlers read the selector's public dragging field when the mouse event is
            // raised, so the label shows the value at that moment of the press or release.
            selector.MouseDown += (s, e) => hint.Text = "Press on the crosshair: dragging = " + selector.dragging;
            selector.MouseUp += (s, e) => hint.Text = "Press on the crosshair: dragging = " + selector.dragging;
            Panel panel = new Panel { Location = new Point(20, 110), Size = new Size(320, 90), BackColor = Color.LightSteelBlue };
            main.Controls.AddRange(new Control[] { selector, hint, panel });

            SpyBorderForm border = new SpyBorderForm { ForeColor = Color.Red, StartPosition = FormStartPosition.Manual };
            EventHandler place = (s, e) =>
            {
                // The border is a separate top-level form, so the panel's bounds, which are
                // relative to main's client area, must be converted to screen coordinates;
                // Inflate(4, 4) then turns the 320 x 90 panel into a 328 x 98 rectangle with a
                // 4-pixel margin on every side.
                Rectangle r = main.RectangleToScreen(panel.Bounds);
                r.Inflate(4, 4);
                border.Bounds = r;
            };
            main.Move += place;
            // place runs before Show so the border first appears already around the panel, and
            // Show(main) makes main its owner, keeping it above main.
            main.Shown += (s, e) => { place(s, e); border.Show(main); };
            Application.Run(main);
        }
    }
}
