/*
 * Tests reading the style file, styling a Snow form, and the editor. Each test writes a sheet to a
 * temp file with WriteSheet. Style keeps its loaded set in static state, so every Load replaces
 * the styles seen by later steps and by other tests.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using Dena;
using Xunit;

namespace Dena.Tests
{
	public class StyleTests
	{
		/// <summary>
		/// Night gives its caption colours by name, so the sheet exercises both the hex and the
		/// named colour forms.
		/// </summary>
		const string Sheet = "[Dena]\nBackColor=#F0F0FF\nForeColor=#000000\nCaptionColor=#3C5A96\nCaptionTextColor=#FFFFFF\n\n"
			+ "[Night]\nBackColor=#202020\nForeColor=#E0E0E0\nCaptionColor=Black\nCaptionTextColor=White\n";

		static string WriteSheet(string text)
		{
			string path = Path.GetTempFileName();
			File.WriteAllText(path, text);
			return path;
		}

		[Fact]
		public void SnowTakesTheNamedStyleOnlyWhileTheManagerIsOn()
		{
			Style.Load(WriteSheet(Sheet));
			Assert.Equal(new[] { "Dena", "Night" }, Style.GetStyleNames());
			using (Snow form = new Snow()) {
				form.BackColor = Color.White;
				// The button is anchored bottom-right, so growing the client area would drag it.
				// The asserts check that ApplyStyle puts it back at its old bounds, moved only by
				// the padding.
				Button placed = new Button { Bounds = new Rectangle(10, 10, 50, 20), Anchor = AnchorStyles.Bottom | AnchorStyles.Right };
				form.Controls.Add(placed);
				Size plain = form.ClientSize;
				// The manager is still off here, so ApplyStyle finds no style and, with nothing
				// applied yet, changes nothing.
				form.FormStyleName = "Night";
				form.UseFormStyleManager = true;
				Assert.Equal(ColorTranslator.FromHtml("#202020"), form.BackColor);
				Assert.Equal(ColorTranslator.FromHtml("#E0E0E0"), form.ForeColor);
				Assert.True(form.Padding.Top > 0);
				// With a padding of (4, 22, 4, 4), the client area grows by 8 across and 26 down,
				// so the content keeps its plain size.
				Assert.Equal(plain, form.ClientSize - form.Padding.Size);
				Assert.Equal(new Rectangle(10 + form.Padding.Left, 10 + form.Padding.Top, 50, 20), placed.Bounds);
				form.EnableNCPaint = false;
				Assert.Equal(Padding.Empty, form.Padding);
				form.EnableNCPaint = true;
				form.UseFormStyleManager = false;
				Assert.Equal(Color.White, form.BackColor);
				Assert.Equal(Padding.Empty, form.Padding);
				Assert.Equal(plain, form.ClientSize);
				Assert.Equal(new Rectangle(10, 10, 50, 20), placed.Bounds);
				// "Default" is not in the sheet, so Find returns null and the plain form stays as
				// it is.
				form.FormStyleName = "Default";
				form.UseFormStyleManager = true;
				Assert.Equal(Color.White, form.BackColor);
			}
		}

		[Fact]
		public void ShownSnowGrowsButtonsTooLowForTheirLine()
		{
			// The buttons sit inside a panel, so the test checks that FitButtons recurses. Show
			// raises OnLoad, which does the fitting.
			using (Snow form = new Snow { Font = new Font("Verdana", 9.75f) }) {
				Panel panel = new Panel { Dock = DockStyle.Fill };
				Button low = new Button { Text = "OK", Height = 12 }, tall = new Button { Text = "OK", Height = 40 };
				panel.Controls.AddRange(new Control[] { low, tall });
				form.Controls.Add(panel);
				form.Show();
				Assert.Equal(TextRenderer.MeasureText("OK", low.Font).Height + 8, low.Height);
				Assert.Equal(40, tall.Height);
			}
		}

		[Fact]
		public void MissingOrBadFileThrowsAndKeepsTheStylesLoadedBefore()
		{
			Style.Load(WriteSheet(Sheet));
			Assert.ThrowsAny<IOException>(() => Style.Load(Path.Combine(Path.GetTempPath(), "no-such.cthm")));
			// A key line before any [section] has no style to go into.
			Assert.Throws<FormatException>(() => Style.Load(WriteSheet("BackColor=#FFFFFF\n")));
			Assert.Throws<FormatException>(() => Style.Load(WriteSheet("[Half]\nBackColor=#FFFFFF\n")));
			// ThrowsAny is used because the exception FromHtml raises for a bad name depends on
			// the runtime.
			Assert.ThrowsAny<Exception>(() => Style.Load(WriteSheet(Sheet.Replace("#202020", "not a colour"))));
			// The first sheet survives every failed load because Load assigns its styles only
			// after reading the whole file.
			Assert.Equal(new[] { "Dena", "Night" }, Style.GetStyleNames());
		}

		[Fact]
		public void EditorShowsAChangedColourAndSavesItIntoTheFile()
		{
			string path = WriteSheet(Sheet);
			Style.Load(path);
			Color shown = Color.Empty;
			using (Snow form = new Snow())
			using (FormStyleEditor editor = new FormStyleEditor()) {
				form.FormStyleName = "Dena";
				form.UseFormStyleManager = true;
				// ShowFormEditor blocks in ShowDialog, so the steps run from Shown inside the
				// modal loop, and Close ends that loop.
				editor.Shown += delegate {
					editor.Change("BackColor", Color.FromArgb(10, 20, 30));
					shown = form.BackColor;
					FindButton(editor, "Save").PerformClick();
					editor.Close();
				};
				editor.ShowFormEditor(form);
			}
			Assert.Equal(Color.FromArgb(10, 20, 30), shown);
			// Loading another sheet first drops the edited style from memory, so the next load
			// must read the change from disk.
			Style.Load(WriteSheet(Sheet));
			Style.Load(path);
			using (Snow form = new Snow()) {
				form.FormStyleName = "Dena";
				form.UseFormStyleManager = true;
				Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), form.BackColor.ToArgb());
			}
		}

		/// <summary>
		/// The search is depth-first, because the editor's buttons sit inside a panel.
		/// </summary>
		static Button FindButton(Control parent, string text)
		{
			foreach (Control c in parent.Controls) {
				if (c is Button && c.Text == text)
					return (Button)c;
				Button inner = FindButton(c, text);
				if (inner != null)
					return inner;
			}
			return null;
		}
	}
}
