using System.Drawing;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

[assembly: InternalsVisibleTo("Dena.Tests")]

namespace Dena
{
	/// <summary>A form drawn in a style of the style file when UseFormStyleManager is on, and plain when it is off.
	/// With EnableNCPaint the style also draws the frame and a title band. Mono cannot custom-paint the real
	/// non-client frame, so they are painted inside the client area, in its padding.</summary>
	[System.ComponentModel.DesignerCategory("form")]
	public class Snow : Form
	{
		const int Frame = 4, Band = 22;
		string styleName;
		bool manager, ncPaint = true;
		Style current;
		Color plainBack, plainFore;
		Padding plainPadding;

		public Snow()
		{
			SetStyle(ControlStyles.ResizeRedraw, true);
		}

		public string FormStyleName {
			get { return styleName; }
			set { styleName = value; ApplyStyle(); }
		}

		public bool UseFormStyleManager {
			get { return manager; }
			set { manager = value; ApplyStyle(); }
		}

		public bool EnableNCPaint {
			get { return ncPaint; }
			set { ncPaint = value; ApplyStyle(); }
		}

		/// <summary>Takes on the colours of the named style, or gives the form its own colours back.
		/// The painted frame and title band widen the window, as a real frame would, so the content keeps its size.</summary>
		internal void ApplyStyle()
		{
			Style style = manager ? Style.Find(styleName) : null;
			if (style == null && current == null)
				return;
			if (current == null) {
				plainBack = BackColor;
				plainFore = ForeColor;
				plainPadding = Padding;
			}
			current = style;
			BackColor = style != null ? style.Colors["BackColor"] : plainBack;
			ForeColor = style != null ? style.Colors["ForeColor"] : plainFore;
			Padding padding = style != null && ncPaint ? new Padding(Frame, Band, Frame, Frame) : plainPadding;
			// The padding moves docked controls inside the frame; placed ones are moved as much, at their size.
			var placed = Controls.Cast<Control>().Where(c => c.Dock == DockStyle.None).Select(c => new { c, b = c.Bounds }).ToList();
			Point shift = new Point(padding.Left - Padding.Left, padding.Top - Padding.Top);
			ClientSize += new Size(padding.Horizontal - Padding.Horizontal, padding.Vertical - Padding.Vertical);
			Padding = padding;
			foreach (var p in placed)
				p.c.Bounds = new Rectangle(p.b.Location + (Size)shift, p.b.Size);
			Invalidate();
		}

		/// <summary>Mono draws a button's text inside its bounds less 4 pixels a side, and none of it when its line is taller
		/// than that (a 23 pixel button in Verdana 9.75, which DejaVu Sans stands in for): such a button grows to its line.</summary>
		protected override void OnLoad(System.EventArgs e)
		{
			base.OnLoad(e);
			FitButtons(Controls);
		}

		static void FitButtons(Control.ControlCollection controls)
		{
			foreach (Control c in controls) {
				if (c is Button)
					c.Height = System.Math.Max(c.Height, TextRenderer.MeasureText(c.Text, c.Font).Height + 8);
				FitButtons(c.Controls);
			}
		}

		protected override void OnTextChanged(System.EventArgs e)
		{
			base.OnTextChanged(e);
			Invalidate();
		}

		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);
			if (current == null || !ncPaint)
				return;
			using (Region frame = new Region(ClientRectangle))
			using (SolidBrush brush = new SolidBrush(current.Colors["CaptionColor"])) {
				frame.Exclude(new Rectangle(Frame, Band, ClientSize.Width - 2 * Frame, ClientSize.Height - Band - Frame));
				e.Graphics.FillRegion(brush, frame);
			}
			TextRenderer.DrawText(e.Graphics, Text, Font, new Rectangle(Frame, 0, ClientSize.Width - 2 * Frame, Band),
			                      current.Colors["CaptionTextColor"], TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
		}
	}
}
