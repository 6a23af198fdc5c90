using com.CryptoTools;

using System;
using System.Drawing;
using System.Windows.Forms;

namespace CryptoMD5
{
	public partial class CryptoMD5Form:System.Windows.Forms.Form
	{
		/// <summary>
		/// constructor
		///	</summary>
		public CryptoMD5Form()
		{

			// the controls in the GUI!
			components=null;
			InitializeComponent();
		}

		protected override void Dispose(bool disposing)
		{
			// From a finalizer disposing is false, and managed components must not be touched.
			if(disposing&& components!=null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}


		/// <summary/> REQUIRED METHOD FOR MICROSOFT - layout controls
		///                      DO NOT MODIFY.
		private void InitializeComponent()
		{
			this.file_label=new System.Windows.Forms.Label();
			this.text_label=new System.Windows.Forms.Label();
			this.Button1=new System.Windows.Forms.Button();
			this.filename=new System.Windows.Forms.Label();
			this.md5_text=new System.Windows.Forms.TextBox();
			this.exit_btn=new System.Windows.Forms.Button();
			this.encrypt_btn=new System.Windows.Forms.Button();
			this.text_to_encrypt=new System.Windows.Forms.TextBox();
			this.md5_file=new System.Windows.Forms.TextBox();
			this.encrypt_file=new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// file_label
			// 
			this.file_label.Location=new Point(8, 256);
			this.file_label.Name="file_label";
			this.file_label.Size=new Size(100, 16);
			this.file_label.TabIndex=24;
			this.file_label.Text="File to encode";
			// 
			// text_label
			// 
			this.text_label.Location=new Point(8, 8);
			this.text_label.Name="text_label";
			this.text_label.Size=new Size(100, 16);
			this.text_label.TabIndex=23;
			this.text_label.Text="Text to encode";
			// 
			// button1
			// 
			this.Button1.Location=new Point(432, 272);
			this.Button1.Name="Button1";
			this.Button1.TabIndex=22;
			this.Button1.Text="Browse";
			this.Button1.Click+=new System.EventHandler(this.Button1_Click);
			// 
			// filename
			// 
			this.filename.BorderStyle=BorderStyle.Fixed3D;
			this.filename.Location=new Point(8, 272);
			this.filename.Name="filename";
			this.filename.Size=new Size(408, 24);
			this.filename.TabIndex=21;
			this.filename.TextAlign=ContentAlignment.MiddleLeft;
			// 
			// md5_text
			// 
			this.md5_text.Location=new Point(8, 208);
			this.md5_text.Name="md5_text";
			this.md5_text.Size=new Size(408, 20);
			this.md5_text.TabIndex=20;
			this.md5_text.Text="";
			// 
			// exit_btn
			// 
			this.exit_btn.Location=new Point(432, 352);
			this.exit_btn.Name="exit_btn";
			this.exit_btn.TabIndex=18;
			this.exit_btn.Text="Exit";
			this.exit_btn.Click+=new System.EventHandler(this.exit_btn_Click);
			// 
			// encrypt_btn
			// 
			this.encrypt_btn.Location=new Point(432, 208);
			this.encrypt_btn.Name="encrypt_btn";
			this.encrypt_btn.TabIndex=16;
			this.encrypt_btn.Text="Encrypt";
			this.encrypt_btn.Click+=new System.EventHandler(this.encrypt_btn_Click);
			// 
			// text_to_encrypt
			// 
			this.text_to_encrypt.AcceptsReturn=true;
			this.text_to_encrypt.Location=new Point(8, 24);
			this.text_to_encrypt.Multiline=true;
			this.text_to_encrypt.Name="text_to_encrypt";
			this.text_to_encrypt.ScrollBars=ScrollBars.Both;
			this.text_to_encrypt.Size=new Size(496, 168);
			this.text_to_encrypt.TabIndex=15;
			this.text_to_encrypt.Text="";
			// 
			// md5_file
			// 
			this.md5_file.Location=new Point(8, 304);
			this.md5_file.Name="md5_file";
			this.md5_file.Size=new Size(408, 20);
			this.md5_file.TabIndex=19;
			this.md5_file.Text="";
			// 
			// encrypt_file
			// 
			this.encrypt_file.Location=new Point(432, 304);
			this.encrypt_file.Name="encrypt_file";
			this.encrypt_file.TabIndex=17;
			this.encrypt_file.Text="Encrypt";
			this.encrypt_file.Click+=new System.EventHandler(this.encrypt_file_Click);
			// 
			// CryptoMD5Form
			// 
			this.AutoScaleBaseSize=new Size(5, 13);
			this.ClientSize=new Size(528, 390);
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
			this.Name="CryptoMD5Form";
			this.Text="C# - MD5";
			this.ResumeLayout(false);
		}


		/// <summary>
		/// Windows Forms needs a single-threaded apartment for COM parts such as common dialogs.
		/// </summary>
		[STAThread]
		static void Main()
		{
			Application.Run(new CryptoMD5Form());
			}


		/// <summary> Hashes the entered text with MD5 and shows the result
		/// in the output text box
		/// </summary>
		private void encrypt_btn_Click(object sender, System.EventArgs e)
		{
			com.CryptoTools.CryptoMD5 c=new com.CryptoTools.CryptoMD5();
			md5_text.Text=c.EncryptText(text_to_encrypt.Text);
		}

		private void exit_btn_Click(object sender, System.EventArgs e)
		{
			Close();
		}

		private void encrypt_file_Click(object sender, System.EventArgs e)
		{
			com.CryptoTools.CryptoMD5 c=new com.CryptoTools.CryptoMD5();
			// The path is the label's text, so whatever it shows is hashed.
			md5_file.Text=c.EncryptFile(filename.Text);
		}
	}
}
