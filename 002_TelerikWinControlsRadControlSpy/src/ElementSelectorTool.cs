/*
 * Draws a target made of a circle and a crosshair, and keeps the public dragging flag true while a
 * mouse button is held down over it. The flag is set on mouse down and cleared on mouse up before
 * the base handlers run, so MouseDown and MouseUp subscribers already see the new value.
 */
namespace Telerik.WinControls.RadControlSpy
{
    #region using

    using System.Drawing;
    using System.Windows.Forms;
    using Telerik.WinControls.Primitives;
    using System.Drawing.Drawing2D;

    #endregion

    internal class ElementSelectorTool : Control
    {
        private int offset;
        public bool dragging = false;

        public ElementSelectorTool()
        {
            // Allows a transparent back color, and paints only in WM_PAINT through a double buffer
            // so the target redraws without flicker.
            this.SetStyle(ControlStyles.SupportsTransparentBackColor | ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer, true);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            this.dragging = true;
            base.OnMouseDown(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {

            this.dragging = false;
            base.OnMouseUp(e);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;

            // The inset is a tenth of the width and is used on both axes; for example, a
            // 40-pixel-wide control gives 4 pixels.
            this.offset = this.Width / 10;

            // The extra -1 keeps the ellipse's right and bottom edges inside the client area.
            Rectangle drawRect = new Rectangle(ClientRectangle.X + this.offset, ClientRectangle.Y + this.offset,
                ClientRectangle.Width - 2 * this.offset - 1, ClientRectangle.Height - 2 * this.offset - 1);

            g.DrawEllipse(Pens.Black, drawRect);
            // The crosshair lines span the whole client area through its center, so they extend
            // past the inset circle.
            g.DrawLine(Pens.Black, this.ClientRectangle.Width / 2, 0, this.ClientRectangle.Width / 2, this.ClientRectangle.Height);
            g.DrawLine(Pens.Black, 0, this.ClientRectangle.Height / 2, this.ClientRectangle.Width, this.ClientRectangle.Height / 2);
            base.OnPaint(e);
        }
    }
}
