/*
 * Unit tests check the selector's dragging flag across a simulated press and release, the
 * selector's painted crosshair and inset circle, and the border form's window settings and
 * one-pixel outline. Painting is checked through DrawToBitmap, so pixels are read without showing
 * any window.
 */
namespace Telerik.WinControls.RadControlSpy.Tests
{
    using System.Drawing;
    using System.Windows.Forms;
    using Xunit;

    public class SpyTests
    {
        /// <summary>
        /// The subclass exposes the protected OnMouseDown and OnMouseUp, so a test can simulate a
        /// left-button press and release at (5, 5) without a real mouse.
        /// </summary>
        private class Selector : ElementSelectorTool
        {
            public void Down() { this.OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)); }
            public void Up() { this.OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)); }
        }

        /// <summary>
        /// The bitmap matches the control's own size and is returned to the caller, which disposes
        /// it.
        /// </summary>
        private static Bitmap Render(Control c)
        {
            Bitmap bmp = new Bitmap(c.Width, c.Height);
            c.DrawToBitmap(bmp, new Rectangle(0, 0, c.Width, c.Height));
            return bmp;
        }

        /// <summary>
        /// Any pixel with all three channels below 64 counts as black, so slightly lighter line
        /// pixels still pass.
        /// </summary>
        private static bool IsBlack(Color c) { return c.R < 64 && c.G < 64 && c.B < 64; }

        [Fact]
        public void SelectorDraggingFromMouseDownToUp()
        {
            Selector s = new Selector();
            Assert.False(s.dragging);
            s.Down();
            Assert.True(s.dragging);
            s.Up();
            Assert.False(s.dragging);
        }

        [Fact]
        public void SelectorPaintsCrosshairAndInsetCircle()
        {
            using (ElementSelectorTool s = new ElementSelectorTool { Size = new Size(40, 40), BackColor = Color.White })
            using (Bitmap bmp = Render(s))
            {
                // Crosshair through the centre column and row, edge to edge.
                foreach (Point p in new[] { new Point(20, 0), new Point(20, 39), new Point(0, 20), new Point(39, 20) })
                    Assert.True(IsBlack(bmp.GetPixel(p.X, p.Y)), "crosshair at " + p);
                // Circle inset 40 / 10 = 4 on the left and top, ending at 4 + 31 = 35 on the right and bottom.
                foreach (Point p in new[] { new Point(4, 19), new Point(35, 19), new Point(19, 4), new Point(19, 35) })
                    Assert.True(IsBlack(bmp.GetPixel(p.X, p.Y)), "circle at " + p);
                // One pixel outside each side of the circle, plus the corner at (2, 2), must stay
                // background, which fixes the circle's extent at exactly 4 to 35.
                foreach (Point p in new[] { new Point(3, 19), new Point(36, 19), new Point(19, 3), new Point(19, 36), new Point(2, 2) })
                    Assert.False(IsBlack(bmp.GetPixel(p.X, p.Y)), "blank at " + p);
            }
        }

        [Fact]
        public void BorderFormOutlinesClientAreaInForeColor()
        {
            using (SpyBorderForm f = new SpyBorderForm { ForeColor = Color.Red, ClientSize = new Size(50, 30) })
            {
                Assert.Equal(FormBorderStyle.None, f.FormBorderStyle);
                Assert.False(f.ShowInTaskbar);
                // With white as the transparency key, the white interior is see-through once
                // shown, leaving only the outline visible.
                Assert.Equal(Color.White, f.TransparencyKey);
                using (Bitmap bmp = Render(f))
                {
                    // (49, 29) is the last pixel of the 50 x 30 client area, so the corners and
                    // the bottom-edge midpoint all lie on the outline.
                    Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(0, 0).ToArgb());
                    Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(49, 29).ToArgb());
                    Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(25, 29).ToArgb());
                    Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(25, 15).ToArgb());
                    // (1, 1), just inside the corner, is white, so the outline is exactly one
                    // pixel wide.
                    Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(1, 1).ToArgb());
                }
            }
        }
    }
}
