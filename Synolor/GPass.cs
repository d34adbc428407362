/*
 * Modal dialog that collects the decryption settings: a password, or for RSA a private key file
 * path, plus an algorithm choice. The closing handler checks the input and records the choice in
 * alg. SynolorActs.Import shows the dialog, then reads alg, ReturnPass and Passbox.Text.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using Dena;

namespace Synolor
{
	[System.ComponentModel.DesignerCategory("form")]
	public class GPass : Snow
	{
		/// <summary>
		/// Set only when the form closes with OK. Import treats any value other than AES, DES or
		/// RSA as RC4.
		/// </summary>
		public string alg;
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.Label PassLbl;
		private System.Windows.Forms.Button OKbutton;
		private System.Windows.Forms.RadioButton RSAbtn;
		private System.Windows.Forms.RadioButton DESbtn;
		private System.Windows.Forms.RadioButton AESbtn;
		private System.Windows.Forms.Panel panel1;
		public System.Windows.Forms.OpenFileDialog OpenKEZ;
		public System.Windows.Forms.TextBox Passbox;
		private System.Windows.Forms.RadioButton RC4btn;


		public GPass()
		{
			InitializeComponent();
		}
		public String ReturnPass() {
			return this.Passbox.Text;
		}
		void PClose(object sender, FormClosingEventArgs e)
		{
			if(DialogResult == DialogResult.OK) {
				// DES uses the password's ASCII bytes as an 8-byte key, so any other length
				// cancels the close. alg is still assigned below.
				if(DESbtn.Checked && Passbox.Text.Length != 8) {
					e.Cancel = true;
					MessageBox.Show("Under DES, you password must be exactly 8 chars long.",
					                "Error!",
					                MessageBoxButtons.OK,
					                MessageBoxIcon.Warning);

				}
				
				if(AESbtn.Checked){
					alg = "AES";

				}
				else if(DESbtn.Checked) {
					alg = "DES";
				}
				else if(RSAbtn.Checked) {
					alg = "RSA";
				}
				else
				{
					alg = "RC4";
				}
			}
		}
		/// <summary>
		/// For RSA the text box holds a key file path instead of a password, so it is disabled and
		/// filled from the file dialog.
		/// </summary>
		void RsaCheck(object sender, EventArgs e)
		{
			if (RSAbtn.Checked)
			{
				Passbox.Enabled = false;
				if (OpenKEZ.ShowDialog() == DialogResult.OK)
				{
					Passbox.Text = OpenKEZ.FileName;
				}
				else
				{
					// Checking AES raises CheckedChanged on RSAbtn again, now unchecked, which
					// re-enables and clears the box.
					AESbtn.Checked = true;
				}
			}
			else
			{
				Passbox.Enabled = true;
				Passbox.Text = "";
			}
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null) {
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.Passbox = new System.Windows.Forms.TextBox();
			this.PassLbl = new System.Windows.Forms.Label();
			this.OKbutton = new System.Windows.Forms.Button();
			this.RSAbtn = new System.Windows.Forms.RadioButton();
			this.DESbtn = new System.Windows.Forms.RadioButton();
			this.AESbtn = new System.Windows.Forms.RadioButton();
			this.panel1 = new System.Windows.Forms.Panel();
			this.OpenKEZ = new System.Windows.Forms.OpenFileDialog();
			this.RC4btn = new System.Windows.Forms.RadioButton();
			this.panel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// Passbox
			// 
			this.Passbox.Location = new System.Drawing.Point(99, 18);
			this.Passbox.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			this.Passbox.Name = "Passbox";
			this.Passbox.PasswordChar = '*';
			this.Passbox.Size = new System.Drawing.Size(173, 22);
			this.Passbox.TabIndex = 1;
			// 
			// PassLbl
			// 
			this.PassLbl.AutoSize = true;
			this.PassLbl.Location = new System.Drawing.Point(19, 21);
			this.PassLbl.Name = "PassLbl";
			this.PassLbl.Size = new System.Drawing.Size(74, 14);
			this.PassLbl.TabIndex = 0;
			this.PassLbl.Text = "Password:";
			// 
			// OKbutton
			// 
			this.OKbutton.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.OKbutton.Location = new System.Drawing.Point(81, 82);
			this.OKbutton.Name = "OKbutton";
			this.OKbutton.Size = new System.Drawing.Size(122, 25);
			this.OKbutton.TabIndex = 2;
			this.OKbutton.Text = "OK";
			this.OKbutton.UseVisualStyleBackColor = true;
			// 
			// RSAbtn
			// 
			this.RSAbtn.AutoSize = true;
			this.RSAbtn.Location = new System.Drawing.Point(154, 47);
			this.RSAbtn.Name = "RSAbtn";
			this.RSAbtn.Size = new System.Drawing.Size(49, 18);
			this.RSAbtn.TabIndex = 10;
			this.RSAbtn.Text = "RSA";
			this.RSAbtn.UseVisualStyleBackColor = true;
			this.RSAbtn.CheckedChanged += new System.EventHandler(this.RsaCheck);
			// 
			// DESbtn
			// 
			this.DESbtn.AutoSize = true;
			this.DESbtn.Location = new System.Drawing.Point(81, 47);
			this.DESbtn.Name = "DESbtn";
			this.DESbtn.Size = new System.Drawing.Size(50, 18);
			this.DESbtn.TabIndex = 9;
			this.DESbtn.Text = "DES";
			this.DESbtn.UseVisualStyleBackColor = true;
			// 
			// AESbtn
			// 
			this.AESbtn.AutoSize = true;
			this.AESbtn.Checked = true;
			this.AESbtn.Location = new System.Drawing.Point(22, 47);
			this.AESbtn.Name = "AESbtn";
			this.AESbtn.Size = new System.Drawing.Size(49, 18);
			this.AESbtn.TabIndex = 8;
			this.AESbtn.TabStop = true;
			this.AESbtn.Text = "AES";
			this.AESbtn.UseVisualStyleBackColor = true;
			// 
			// panel1
			// 
			this.panel1.Controls.Add(this.RC4btn);
			this.panel1.Controls.Add(this.PassLbl);
			this.panel1.Controls.Add(this.RSAbtn);
			this.panel1.Controls.Add(this.Passbox);
			this.panel1.Controls.Add(this.DESbtn);
			this.panel1.Controls.Add(this.OKbutton);
			this.panel1.Controls.Add(this.AESbtn);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(284, 114);
			this.panel1.TabIndex = 11;
			// 
			// OpenKEZ
			// 
			this.OpenKEZ.Filter = "Private Key  (*.kez)|*.kez|All Files (*)|*";
			// 
			// RC4btn
			// 
			this.RC4btn.AutoSize = true;
			this.RC4btn.Location = new System.Drawing.Point(222, 47);
			this.RC4btn.Name = "RC4btn";
			this.RC4btn.Size = new System.Drawing.Size(50, 18);
			this.RC4btn.TabIndex = 11;
			this.RC4btn.Text = "RC4";
			this.RC4btn.UseVisualStyleBackColor = true;
			// 
			// GPass
			// 
			this.AcceptButton = this.OKbutton;
			this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 14F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(284, 114);
			this.Controls.Add(this.panel1);
			this.Cursor = System.Windows.Forms.Cursors.Default;
			this.Font = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, 0);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "GPass";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Password";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.PClose);
			this.panel1.ResumeLayout(false);
			this.panel1.PerformLayout();
			this.ResumeLayout(false);
		}
	}
}
