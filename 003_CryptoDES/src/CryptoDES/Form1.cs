// Classic GUI Front-end code for CryptoNET's CryptoDES object
//
//
// C# - CryptoDES

using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using com.CryptoTools;

namespace CryptoDES {
	public class Form1 : System.Windows.Forms.Form {
		private System.Windows.Forms.Button exit_btn;
		private System.Windows.Forms.Button encrypt_btn;
		private System.Windows.Forms.Button decrypt_btn;
		private System.Windows.Forms.TextBox text_to_encrypt;
		private System.Windows.Forms.Label password_label;
		private System.Windows.Forms.TextBox password;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public Form1() {
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing ) {
			if( disposing && components != null ) {
				components.Dispose();
			}
			base.Dispose( disposing );
		}

		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent() {
			this.exit_btn = new System.Windows.Forms.Button();
			this.encrypt_btn = new System.Windows.Forms.Button();
			this.decrypt_btn = new System.Windows.Forms.Button();
			this.text_to_encrypt = new System.Windows.Forms.TextBox();
			this.password_label = new System.Windows.Forms.Label();
			this.password = new System.Windows.Forms.TextBox();
			this.SuspendLayout();
			// 
			// exit_btn
			// 
			this.exit_btn.Location = new System.Drawing.Point(432, 240);
			this.exit_btn.Name = "exit_btn";
			this.exit_btn.TabIndex = 11;
			this.exit_btn.Text = "Exit";
			this.exit_btn.Click += new System.EventHandler(this.exit_btn_Click);
			// 
			// encrypt_btn
			// 
			this.encrypt_btn.Location = new System.Drawing.Point(272, 240);
			this.encrypt_btn.Name = "encrypt_btn";
			this.encrypt_btn.TabIndex = 9;
			this.encrypt_btn.Text = "Encrypt";
			this.encrypt_btn.Click += new System.EventHandler(this.encrypt_btn_Click);
			// 
			// decrypt_btn
			// 
			this.decrypt_btn.Location = new System.Drawing.Point(352, 240);
			this.decrypt_btn.Name = "decrypt_btn";
			this.decrypt_btn.TabIndex = 10;
			this.decrypt_btn.Text = "Decrypt";
			this.decrypt_btn.Click += new System.EventHandler(this.decrypt_btn_Click);
			// 
			// text_to_encrypt
			// 
			this.text_to_encrypt.AcceptsReturn = true;
			this.text_to_encrypt.Location = new System.Drawing.Point(8, 56);
			this.text_to_encrypt.Multiline = true;
			this.text_to_encrypt.Name = "text_to_encrypt";
			this.text_to_encrypt.ScrollBars = System.Windows.Forms.ScrollBars.Both;
			this.text_to_encrypt.Size = new System.Drawing.Size(496, 168);
			this.text_to_encrypt.TabIndex = 8;
			this.text_to_encrypt.Text = "";
			// 
			// password_label
			// 
			this.password_label.Location = new System.Drawing.Point(8, 8);
			this.password_label.Name = "password_label";
			this.password_label.Size = new System.Drawing.Size(120, 16);
			this.password_label.TabIndex = 6;
			this.password_label.Text = "Encryption password";
			// 
			// password
			// 
			this.password.Location = new System.Drawing.Point(8, 24);
			this.password.Name = "password";
			this.password.PasswordChar = '*';
			this.password.Size = new System.Drawing.Size(216, 20);
			this.password.TabIndex = 7;
			this.password.Text = "";
			// 
			// Form1
			// 
			this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
			this.ClientSize = new System.Drawing.Size(520, 278);
			this.Controls.Add(this.exit_btn);
			this.Controls.Add(this.encrypt_btn);
			this.Controls.Add(this.decrypt_btn);
			this.Controls.Add(this.text_to_encrypt);
			this.Controls.Add(this.password_label);
			this.Controls.Add(this.password);
			this.Name = "Form1";
			this.Text = "C# - CryptoDES";
			this.ResumeLayout(false);
		}
		#endregion

		/// <summary>
		/// The main entry point for the application.
		/// </summary>
		static void Main() { 
			Application.Run(new Form1());
		}

		private void exit_btn_Click(object sender, System.EventArgs e) {
			this.Close();
		}

		private void encrypt_btn_Click(object sender, System.EventArgs e) {
			com.CryptoTools.CryptoDES	des = new com.CryptoTools.CryptoDES();

			// First encrypt the text with the CryptoDES object

			des.DeriveKeyFromPassword(password.Text, null, 1000);
			des.EncryptText(text_to_encrypt.Text);

			// Base64 encode the encrypted text and display it to the user

			CryptoBase64		base64 = new CryptoBase64();
			text_to_encrypt.Text = base64.Encrypt(des.Result);
		}

		private void decrypt_btn_Click(object sender, System.EventArgs e) {
			CryptoBase64		base64 = new CryptoBase64();

			// First decode the Base64 text that the user wants to decrypt

			base64.Decrypt(text_to_encrypt.Text);

			// Next, use the decoded data and supplied password to decrypt the data

			com.CryptoTools.CryptoDES	des = new com.CryptoTools.CryptoDES();
			des.DeriveKeyFromPassword(password.Text, null, 1000);
			text_to_encrypt.Text = des.DecryptText(base64.Result);
		}
	}
}
