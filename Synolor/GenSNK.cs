/*
 * A fixed dialog for picking a number from 384 to 16384 in steps of 8, starting at 512; when shown
 * modally, Generate closes it with DialogResult.OK and the caller reads KeySt.
 */
using System;
using System.Windows.Forms;
using Dena;

namespace Synolor
{
	[System.ComponentModel.DesignerCategory("form")]
	public class GenSNK : Snow
	{
		/// <summary>
		/// Public so callers read Value afterwards; ReadOnly blocks typing, leaving only the
		/// arrows.
		/// </summary>
		public System.Windows.Forms.NumericUpDown KeySt;
		private System.Windows.Forms.Button OKbtn;
		private System.Windows.Forms.PictureBox keyImg;
		private System.Windows.Forms.Panel KeyPan;
        private System.ComponentModel.Container components = null;

		public GenSNK()
		{
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if(disposing)
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(GenSNK));
			this.OKbtn = new System.Windows.Forms.Button();
			this.keyImg = new System.Windows.Forms.PictureBox();
			this.KeySt = new System.Windows.Forms.NumericUpDown();
			this.KeyPan = new System.Windows.Forms.Panel();
			((System.ComponentModel.ISupportInitialize)(this.keyImg)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.KeySt)).BeginInit();
			this.KeyPan.SuspendLayout();
			this.SuspendLayout();
			// 
			// OKbtn
			// 
			this.OKbtn.BackColor = System.Drawing.SystemColors.Control;
			this.OKbtn.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.OKbtn.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.OKbtn.ForeColor = System.Drawing.SystemColors.ControlText;
			this.OKbtn.Location = new System.Drawing.Point(79, 55);
			this.OKbtn.Name = "OKbtn";
			this.OKbtn.Size = new System.Drawing.Size(90, 27);
			this.OKbtn.TabIndex = 0;
			this.OKbtn.Text = "Generate";
			this.OKbtn.UseVisualStyleBackColor = false;
			// 
			// keyImg
			// 
			this.keyImg.BackColor = System.Drawing.Color.Black;
			this.keyImg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.keyImg.Image = (System.Drawing.Image)(resources.GetObject("keyImg.Image"));
			this.keyImg.Location = new System.Drawing.Point(7, 12);
			this.keyImg.Name = "keyImg";
			this.keyImg.Size = new System.Drawing.Size(66, 75);
			this.keyImg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize;
			this.keyImg.TabIndex = 1;
			this.keyImg.TabStop = false;
			// 
			// KeySt
			// 
			this.KeySt.BackColor = System.Drawing.Color.White;
			this.KeySt.Font = new System.Drawing.Font("Verdana", 11.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.KeySt.ForeColor = System.Drawing.Color.MidnightBlue;
			this.KeySt.Increment = new System.Decimal(new int[] {
            8,
            0,
            0,
            0});
			this.KeySt.Location = new System.Drawing.Point(79, 23);
			this.KeySt.Maximum = new System.Decimal(new int[] {
            16384,
            0,
            0,
            0});
			this.KeySt.Minimum = new System.Decimal(new int[] {
            384,
            0,
            0,
            0});
			this.KeySt.Name = "KeySt";
			this.KeySt.ReadOnly = true;
			this.KeySt.Size = new System.Drawing.Size(90, 26);
			this.KeySt.TabIndex = 0;
			this.KeySt.ThousandsSeparator = true;
			this.KeySt.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left;
			this.KeySt.Value = new System.Decimal(new int[] {
            512,
            0,
            0,
            0});
			// 
			// KeyPan
			// 
			this.KeyPan.Controls.Add(this.KeySt);
			this.KeyPan.Controls.Add(this.OKbtn);
			this.KeyPan.Controls.Add(this.keyImg);
			this.KeyPan.Dock = System.Windows.Forms.DockStyle.Fill;
			this.KeyPan.Location = new System.Drawing.Point(0, 0);
			this.KeyPan.Name = "KeyPan";
			this.KeyPan.Size = new System.Drawing.Size(181, 94);
			this.KeyPan.TabIndex = 2;
			// 
			// GenSNK
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(7, 16);
			this.BackColor = System.Drawing.Color.White;
			this.ClientSize = new System.Drawing.Size(181, 94);
			this.Controls.Add(this.KeyPan);
			this.Font = new System.Drawing.Font("Verdana", 9.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.ForeColor = System.Drawing.Color.LightGreen;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "GenSNK";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
			this.Text = "Generate Keys";
			((System.ComponentModel.ISupportInitialize)(this.keyImg)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.KeySt)).EndInit();
			this.KeyPan.ResumeLayout(false);
			this.KeyPan.PerformLayout();
			this.ResumeLayout(false);

		}
		#endregion
	}
}
