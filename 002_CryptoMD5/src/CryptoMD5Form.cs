/*
 * A Windows Forms window that shows the MD5 result of typed text or of a file chosen by path. The
 * Browse button stores the selected path in the filename label, and the file Encrypt button later
 * reads that label and passes it to CryptoMD5.EncryptFile. Each Encrypt handler writes its result
 * into its own output box.
 */
using com.CryptoTools;

using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.IO;

namespace CryptoMD5
{
	public partial class CryptoMD5Form : System.Windows.Forms.Form
	{
		internal System.Windows.Forms.Label file_label;
		internal System.Windows.Forms.Label text_label;
		internal System.Windows.Forms.Button Button1;
		internal System.Windows.Forms.Label filename;
		internal System.Windows.Forms.TextBox md5_text;
		internal System.Windows.Forms.Button exit_btn;
		internal System.Windows.Forms.Button encrypt_btn;
		internal System.Windows.Forms.TextBox text_to_encrypt;
		internal System.Windows.Forms.TextBox md5_file;
		internal System.Windows.Forms.Button encrypt_file;
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		/// <summary>
		/// constructor
		///	</summary>
		public CryptoMD5Form()
		{
			//
			// Required for Windows Form Designer support
			// the controls in the GUI!
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.file_label = new System.Windows.Forms.Label();
			this.text_label = new System.Windows.Forms.Label();
			this.Button1 = new System.Windows.Forms.Button();
			this.filename = new System.Windows.Forms.Label();
			this.md5_text = new System.Windows.Forms.TextBox();
			this.exit_btn = new System.Windows.Forms.Button();
			this.encrypt_btn = new System.Windows.Forms.Button();
			this.text_to_encrypt = new System.Windows.Forms.TextBox();
			this.md5_file = new System.Windows.Forms.TextBox();
			this.encrypt_file = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// file_label
			// 
			this.file_label.Location = new System.Drawing.Point(8, 256);
			this.file_label.Name = "file_label";
			this.file_label.Size = new System.Drawing.Size(100, 16);
			this.file_label.TabIndex = 24;
			this.file_label.Text = "File to encode";
			// 
			// text_label
			// 
			this.text_label.Location = new System.Drawing.Point(8, 8);
			this.text_label.Name = "text_label";
			this.text_label.Size = new System.Drawing.Size(100, 16);
			this.text_label.TabIndex = 23;
			this.text_label.Text = "Text to encode";
			// 
			// Button1
			// 
			this.Button1.Location = new System.Drawing.Point(432, 272);
			this.Button1.Name = "Button1";
			this.Button1.TabIndex = 22;
			this.Button1.Text = "Browse";
			this.Button1.Click += new System.EventHandler(this.Button1_Click);
			// 
			// filename
			// 
			this.filename.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
			this.filename.Location = new System.Drawing.Point(8, 272);
			this.filename.Name = "filename";
			this.filename.Size = new System.Drawing.Size(408, 24);
			this.filename.TabIndex = 21;
			this.filename.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			// 
			// md5_text
			// 
			this.md5_text.Location = new System.Drawing.Point(8, 208);
			this.md5_text.Name = "md5_text";
			this.md5_text.Size = new System.Drawing.Size(408, 20);
			this.md5_text.TabIndex = 20;
			this.md5_text.Text = "";
			// 
			// exit_btn
			// 
			this.exit_btn.Location = new System.Drawing.Point(432, 352);
			this.exit_btn.Name = "exit_btn";
			this.exit_btn.TabIndex = 18;
			this.exit_btn.Text = "Exit";
			this.exit_btn.Click += new System.EventHandler(this.exit_btn_Click);
			// 
			// encrypt_btn
			// 
			this.encrypt_btn.Location = new System.Drawing.Point(432, 208);
			this.encrypt_btn.Name = "encrypt_btn";
			this.encrypt_btn.TabIndex = 16;
			this.encrypt_btn.Text = "Encrypt";
			this.encrypt_btn.Click += new System.EventHandler(this.encrypt_btn_Click);
			// 
			// text_to_encrypt
			// 
			this.text_to_encrypt.AcceptsReturn = true;
			this.text_to_encrypt.Location = new System.Drawing.Point(8, 24);
			this.text_to_encrypt.Multiline = true;
			this.text_to_encrypt.Name = "text_to_encrypt";
			this.text_to_encrypt.ScrollBars = System.Windows.Forms.ScrollBars.Both;
			this.text_to_encrypt.Size = new System.Drawing.Size(496, 168);
			this.text_to_encrypt.TabIndex = 15;
			this.text_to_encrypt.Text = "";
			// 
			// md5_file
			// 
			this.md5_file.Location = new System.Drawing.Point(8, 304);
			this.md5_file.Name = "md5_file";
			this.md5_file.Size = new System.Drawing.Size(408, 20);
			this.md5_file.TabIndex = 19;
			this.md5_file.Text = "";
			// 
			// encrypt_file
			// 
			this.encrypt_file.Location = new System.Drawing.Point(432, 304);
			this.encrypt_file.Name = "encrypt_file";
			this.encrypt_file.TabIndex = 17;
			this.encrypt_file.Text = "Encrypt";
			this.encrypt_file.Click += new System.EventHandler(this.encrypt_file_Click);
			// 
			// CryptoMD5Form
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(528, 390);
			this.Controls.Add(this.file_label);
			this.Controls.Add(this.text_label);
			this.Controls.Add(this.Button1);
			this.Controls.Add(this.filename);
			this.Controls.Add(this.md5_text);
			this.Controls.Add(this.exit_btn);
			this.Controls.Add(this.encrypt_btn);
			this.Controls.Add(this.text_to_encrypt);
			this.Controls.Add(this.md5_file);
			this.Controls.Add(this.encrypt_file);
			this.Name = "CryptoMD5Form";
			this.Text = "C# - MD5";
			this.ResumeLayout(false);

		}
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// Windows Forms needs a single-threaded apartment for COM parts such as common dialogs.
		/// </summary>
		[STAThread]
		static void Main() 
		{
			// Run blocks until this form closes, so closing the form ends the program.
			System.Windows.Forms.Application.Run(new CryptoMD5Form());
		}

		/// <summary> Hashes the entered text with MD5 and shows the result
		/// in the output text box
		/// </summary>
		private void encrypt_btn_Click(object sender, System.EventArgs e)
		{

			// A new hasher is made on each click, so no state carries over between clicks.
			com.CryptoTools.CryptoMD5 md5 = new com.CryptoTools.CryptoMD5();
			md5_text.Text = md5.EncryptText(text_to_encrypt.Text);

		}

		/// <summary>
		/// The label changes only when the dialog returns OK, so cancelling keeps the previous
		/// path.
		/// </summary>
		private void Button1_Click(object sender, System.EventArgs e)
		{

			FileDialog dlg = new OpenFileDialog();
			if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
				filename.Text = dlg.FileName;
			
		}

		private void exit_btn_Click(object sender, System.EventArgs e)
		{
		
			// Closing the main form ends the message loop started in Main.
			Close();
		
		}

		/// <summary>
		/// The path comes from the read-only filename label, so it is either empty or a path set
		/// through Browse.
		/// </summary>
		private void encrypt_file_Click(object sender, System.EventArgs e)
		{
			
			com.CryptoTools.CryptoMD5 md5 = new com.CryptoTools.CryptoMD5();
			md5_file.Text = md5.EncryptFile(filename.Text);
		
		}
}
}
