/*
 * Shows a borderless window, kept off the taskbar, whose white interior is made see-through so
 * only a one-pixel outline in the fore color stays visible.
 */
namespace Telerik.WinControls.RadControlSpy
{
    #region using

    using System;
    using System.Drawing;
    using System.Windows.Forms;

    #endregion

    /// <summary>
    /// Used to render the border around the selelected element.
    /// </summary>
    internal partial class SpyBorderForm : Form
    {
        public SpyBorderForm()
        {
            this.InitializeComponent();
            // White is both the transparency key and the back color, so the interior is
            // transparent; a white ForeColor would hide the outline as well.
            this.TransparencyKey = Color.White;
            this.BackColor = Color.White;
            this.ShowInTaskbar = false;
            this.FormBorderStyle = FormBorderStyle.None;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            // The width and height are reduced by one because DrawRectangle reaches one pixel past
            // its size, which would cut off the right and bottom edges.
            Rectangle rect = new Rectangle(this.ClientRectangle.X, this.ClientRectangle.Y,
                this.ClientRectangle.Width - 1, this.ClientRectangle.Height - 1);

            using (Pen pen = new Pen(this.ForeColor))
            {
                e.Graphics.DrawRectangle(pen, rect);
            }
            base.OnPaint(e);
        }

        private void SpyBorderForm_Load(object sender, EventArgs e)
        {

        }
    }
}
