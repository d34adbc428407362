/*
 * Modal dialog that collects the encryption settings: a password typed twice and an algorithm. For
 * RSA it instead generates a key pair and writes the private and public keys to files. The closing
 * handler rejects a bad DES length or mismatched fields and records the choice in alg.
 * SynolorActs.Export shows it and then reads alg, GetPass and SaveKeys.FileName.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using System.Security.Cryptography;
using Dena;

namespace Synolor
{
	[System.ComponentModel.DesignerCategory("form")]
	public class SPass : Snow
	{
		public string alg;
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.TextBox Passbox;
		private System.Windows.Forms.TextBox Confbox;
		private System.Windows.Forms.Label PassLbl;
		private System.Windows.Forms.Label ConfPassLbl;
		private System.Windows.Forms.Button OKbutton;
		private System.Windows.Forms.Panel SetPan;
		private System.Windows.Forms.RadioButton RSAbtn;
		private System.Windows.Forms.RadioButton DESbtn;
		private System.Windows.Forms.RadioButton AESbtn;
		public System.Windows.Forms.SaveFileDialog SaveKeys;
		private System.Windows.Forms.RadioButton RC4btn;


		public SPass()
		{
			InitializeComponent();
		}
		/// <summary>
		/// The button's DialogResult is already OK, so PassClosing sees OK when this closes the
		/// form.
		/// </summary>
		void OKbutton_Click(object sender, EventArgs e)
		{
			this.Close();
		}
	
		public bool VerifyPass(){
			if(Passbox.Text != Confbox.Text){
				MessageBox.Show("Your fields do not match.","Error");
				return false;
			}
			else{return true;}
		}
		
		void PassClosing(object sender, FormClosingEventArgs e)
		{
			if(DialogResult == DialogResult.OK) {
				// The DES check and the match check run independently, so both messages can appear
				// for one click.
				if(DESbtn.Checked && Passbox.Text.Length != 8) {
					e.Cancel = true;
					MessageBox.Show("Under DES, you password must be exactly 8 chars long.",
					                "Error!",
					                MessageBoxButtons.OK,
					                MessageBoxIcon.Warning);

				}
				// With RSA both boxes are disabled and hold the same text, so this check passes.
				if(VerifyPass() == false){
					e.Cancel = true;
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
		public String GetPass() {
			return Passbox.Text;
		}
		
		/// <summary>
		/// Each key string is prefixed with a BitStrength element holding the key size. SynolorActs
		/// strips that element off to rebuild the provider with the same size.
		/// </summary>
		void RsaCheck(object sender, EventArgs e)
		{
			if (RSAbtn.Checked)
			{
				Passbox.Enabled = false;
				Confbox.Enabled = false;
				GenSNK genk = new GenSNK();
				if(genk.ShowDialog() == DialogResult.OK) {
					int size = (int)genk.KeySt.Value;
					RSACryptoServiceProvider rsaCryptoServiceProvider = new RSACryptoServiceProvider(size);
					// ToXmlString(true) includes the private parameters. The false form below has
					// only modulus and exponent.
					string xmlString = "<BitStrength>" + size.ToString() + "</BitStrength>" + rsaCryptoServiceProvider.ToXmlString(true);
					string pubKey = "<BitStrength>" + size.ToString() + "</BitStrength>" + rsaCryptoServiceProvider.ToXmlString(false);
					if(saveFile("Save Private Key As","Private Keys ( *.kez )|*.kez",xmlString)) {
						// Clearing the name keeps the private key path from being offered for the
						// public key. After the loop, SaveKeys.FileName holds the public key path,
						// which Export reads.
						SaveKeys.FileName = "";
						// Repeats only while saveFile reports a write failure or a non-OK,
						// non-Cancel result. Cancel counts as done.
						do {}while(!saveFile("Save Public Key As","Public Keys ( *.pke )|*.pke",pubKey));
					}
				}
			}
			else
			{
				Passbox.Enabled = true;
				Confbox.Enabled = true;
			}
		}
		
		/// <summary>
		/// Returns true when the file was written or the user cancelled, and false when writing
		/// threw or the dialog gave another result. The file is overwritten, not appended.
		/// </summary>
		private bool saveFile(String title,String filterString,String outputString) {
				SaveKeys.Title = title;
				SaveKeys.Filter = filterString;
				DialogResult result = SaveKeys.ShowDialog();
				if(result == DialogResult.OK) {
					try {
						using (StreamWriter sw = new StreamWriter(SaveKeys.FileName,false)) {
							if(outputString != null) { sw.Write(outputString);}
						}
						return true;
					}
					catch(Exception ex) {
						MessageBox.Show(ex.Message,"RSA Error",MessageBoxButtons.OK,MessageBoxIcon.Error);
						return false;
					}
				}
				else {
					if(result == DialogResult.Cancel) {
						return true;
					}
					return false;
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
			this.Confbox = new System.Windows.Forms.TextBox();
			this.PassLbl = new System.Windows.Forms.Label();
			this.ConfPassLbl = new System.Windows.Forms.Label();
			this.OKbutton = new System.Windows.Forms.Button();
			this.SetPan = new System.Windows.Forms.Panel();
			this.RSAbtn = new System.Windows.Forms.RadioButton();
			this.DESbtn = new System.Windows.Forms.RadioButton();
			this.AESbtn = new System.Windows.Forms.RadioButton();
			this.SaveKeys = new System.Windows.Forms.SaveFileDialog();
			this.RC4btn = new System.Windows.Forms.RadioButton();
			this.SetPan.SuspendLayout();
			this.SuspendLayout();
			// 
			// Passbox
			// 
			this.Passbox.Location = new System.Drawing.Point(92, 8);
			this.Passbox.Name = "Passbox";
			this.Passbox.PasswordChar = '*';
			this.Passbox.Size = new System.Drawing.Size(165, 22);
			this.Passbox.TabIndex = 0;
			// 
			// Confbox
			// 
			this.Confbox.Location = new System.Drawing.Point(92, 32);
			this.Confbox.Name = "Confbox";
			this.Confbox.PasswordChar = '*';
			this.Confbox.Size = new System.Drawing.Size(165, 22);
			this.Confbox.TabIndex = 1;
			// 
			// PassLbl
			// 
			this.PassLbl.AutoSize = true;
			this.PassLbl.Location = new System.Drawing.Point(12, 16);
			this.PassLbl.Name = "PassLbl";
			this.PassLbl.Size = new System.Drawing.Size(74, 14);
			this.PassLbl.TabIndex = 2;
			this.PassLbl.Text = "Password:";
			// 
			// ConfPassLbl
			// 
			this.ConfPassLbl.AutoSize = true;
			this.ConfPassLbl.Location = new System.Drawing.Point(26, 35);
			this.ConfPassLbl.Name = "ConfPassLbl";
			this.ConfPassLbl.Size = new System.Drawing.Size(60, 14);
			this.ConfPassLbl.TabIndex = 3;
			this.ConfPassLbl.Text = "Confirm:";
			// 
			// OKbutton
			// 
			this.OKbutton.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.OKbutton.Location = new System.Drawing.Point(83, 90);
			this.OKbutton.Name = "OKbutton";
			this.OKbutton.Size = new System.Drawing.Size(84, 23);
			this.OKbutton.TabIndex = 4;
			this.OKbutton.Text = "OK";
			this.OKbutton.UseVisualStyleBackColor = true;
			this.OKbutton.Click += new System.EventHandler(this.OKbutton_Click);
			// 
			// SetPan
			// 
			this.SetPan.BackColor = System.Drawing.Color.White;
			this.SetPan.Controls.Add(this.RC4btn);
			this.SetPan.Controls.Add(this.RSAbtn);
			this.SetPan.Controls.Add(this.DESbtn);
			this.SetPan.Controls.Add(this.AESbtn);
			this.SetPan.Controls.Add(this.Passbox);
			this.SetPan.Controls.Add(this.OKbutton);
			this.SetPan.Controls.Add(this.Confbox);
			this.SetPan.Controls.Add(this.ConfPassLbl);
			this.SetPan.Controls.Add(this.PassLbl);
			this.SetPan.Dock = System.Windows.Forms.DockStyle.Fill;
			this.SetPan.Location = new System.Drawing.Point(0, 0);
			this.SetPan.Name = "SetPan";
			this.SetPan.Size = new System.Drawing.Size(269, 124);
			this.SetPan.TabIndex = 5;
			// 
			// RSAbtn
			// 
			this.RSAbtn.AutoSize = true;
			this.RSAbtn.Location = new System.Drawing.Point(146, 66);
			this.RSAbtn.Name = "RSAbtn";
			this.RSAbtn.Size = new System.Drawing.Size(49, 18);
			this.RSAbtn.TabIndex = 7;
			this.RSAbtn.Text = "RSA";
			this.RSAbtn.UseVisualStyleBackColor = true;
			this.RSAbtn.CheckedChanged += new System.EventHandler(this.RsaCheck);
			// 
			// DESbtn
			// 
			this.DESbtn.AutoSize = true;
			this.DESbtn.Location = new System.Drawing.Point(79, 66);
			this.DESbtn.Name = "DESbtn";
			this.DESbtn.Size = new System.Drawing.Size(50, 18);
			this.DESbtn.TabIndex = 6;
			this.DESbtn.Text = "DES";
			this.DESbtn.UseVisualStyleBackColor = true;
			// 
			// AESbtn
			// 
			this.AESbtn.AutoSize = true;
			this.AESbtn.Checked = true;
			this.AESbtn.Location = new System.Drawing.Point(15, 66);
			this.AESbtn.Name = "AESbtn";
			this.AESbtn.Size = new System.Drawing.Size(49, 18);
			this.AESbtn.TabIndex = 5;
			this.AESbtn.TabStop = true;
			this.AESbtn.Text = "AES";
			this.AESbtn.UseVisualStyleBackColor = true;
			// 
			// SaveKeys
			// 
			this.SaveKeys.Filter = "Private Keys ( *.kez )|*.kez";
			// 
			// RC4btn
			// 
			this.RC4btn.AutoSize = true;
			this.RC4btn.Location = new System.Drawing.Point(208, 66);
			this.RC4btn.Name = "RC4btn";
			this.RC4btn.Size = new System.Drawing.Size(50, 18);
			this.RC4btn.TabIndex = 8;
			this.RC4btn.Text = "RC4";
			this.RC4btn.UseVisualStyleBackColor = true;
			// 
			// SPass
			// 
			this.AcceptButton = this.OKbutton;
			this.AutoScaleDimensions = new System.Drawing.SizeF(8F, 14F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(269, 124);
			this.Controls.Add(this.SetPan);
			this.Font = new System.Drawing.Font("Verdana", 9F);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "SPass";
			this.ShowIcon = false;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Set Password";
			this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.PassClosing);
			this.SetPan.ResumeLayout(false);
			this.SetPan.PerformLayout();
			this.ResumeLayout(false);
		}
	}
}
