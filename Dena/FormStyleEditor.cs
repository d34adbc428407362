/*
 * Lets the user recolour a Snow form's current style. ShowFormEditor looks up the form's style by
 * FormStyleName, fills the list with one row per key in Style.Keys order, and opens modally over
 * the form. Because the rows follow Style.Keys, a row index and a key index are the same number.
 * Change writes into the same Style object that Snow's ApplyStyle finds again, so the form shows
 * the new colour at once. Save writes every loaded style to the file.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Dena
{
	/// <summary>Edits the colours of a form's current style: a change shows on the form at once,
	/// and Save writes it into the style file, which every window reads when it opens.</summary>
	[System.ComponentModel.DesignerCategory("form")]
	public class FormStyleEditor : Form
	{
		readonly ListBox colorList = new ListBox();
		readonly ColorDialog colorDialog = new ColorDialog();
		Style style;
		Snow target;

		public FormStyleEditor()
		{
			Button change = new Button(), save = new Button(), close = new Button();
			change.Text = "Change...";
			save.Text = "Save";
			close.Text = "Close";
			change.Click += delegate { ChangeSelected(); };
			colorList.DoubleClick += delegate { ChangeSelected(); };
			// Style.Save writes all loaded styles, not only the edited one, to the file that was
			// last loaded.
			save.Click += delegate { Style.Save(); };
			close.Click += delegate { Close(); };
			FlowLayoutPanel buttons = new FlowLayoutPanel();
			buttons.Dock = DockStyle.Bottom;
			buttons.Height = 34;
			buttons.Controls.AddRange(new Control[] { change, save, close });
			colorList.Dock = DockStyle.Fill;
			colorList.IntegralHeight = false;
			Controls.Add(colorList);
			// The button panel is added after the fill list, so it docks first and takes its
			// bottom strip. The list then fills what remains.
			Controls.Add(buttons);
			ClientSize = new Size(280, 160);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			MaximizeBox = MinimizeBox = ShowInTaskbar = false;
			StartPosition = FormStartPosition.CenterParent;
			CancelButton = close;
		}

		public void ShowFormEditor(Form form)
		{
			target = form as Snow;
			// The style is null when the form is not a Snow or its name matches no loaded style.
			style = target == null ? null : Style.Find(target.FormStyleName);
			if (style == null) {
				MessageBox.Show("The current theme has no colours to edit. Choose a theme of dena.cthm in Settings first.",
				                "Themes", MessageBoxButtons.OK, MessageBoxIcon.Information);
				return;
			}
			Text = "Theme: " + target.FormStyleName;
			foreach (string key in Style.Keys)
				colorList.Items.Add(Line(key));
			// Style.Keys has four entries, so row 0 always exists.
			colorList.SelectedIndex = 0;
			ShowDialog(form);
		}

		string Line(string key)
		{
			// Gives rows such as "BackColor = #F0F0FF".
			return key + " = " + ColorTranslator.ToHtml(style.Colors[key]);
		}

		void ChangeSelected()
		{
			if (colorList.SelectedIndex < 0)
				return;
			string key = Style.Keys[colorList.SelectedIndex];
			// Presetting the dialog shows the current colour. A cancelled dialog leaves the style
			// unchanged.
			colorDialog.Color = style.Colors[key];
			if (colorDialog.ShowDialog(this) == DialogResult.OK)
				Change(key, colorDialog.Color);
		}

		/// <summary>Sets one colour of the style and shows it on the form.</summary>
		internal void Change(string key, Color color)
		{
			style.Colors[key] = color;
			// The row at the key's index in Style.Keys is replaced in place, so the list stays in
			// key order.
			colorList.Items[Array.IndexOf(Style.Keys, key)] = Line(key);
			// ApplyStyle finds the same Style instance and copies its colours onto the form.
			target.ApplyStyle();
		}
	}
}
