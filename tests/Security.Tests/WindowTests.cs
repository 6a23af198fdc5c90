/*
 * Drives the MD5 and DES windows the way a user would. Each test shows a form, sets text in
 * controls looked up by name, clicks buttons by name and then reads the result from other
 * controls. The Exit tests check that the button disposes the form.
 */
using System;
using System.IO;
using System.Windows.Forms;
using Xunit;

namespace Security.Tests
{
	// The windows share one class, so that their tests never run at the same time.
	public class WindowTests
	{
		/// <summary>
		/// Button.PerformClick raises Click only when the button can be selected, and that requires
		/// the form to be shown.
		/// </summary>
		static Form Show(Form form)
		{
			form.Show();
			return form;
		}

		static void Click(Form form, string button)
		{
			((Button)form.Controls[button]).PerformClick();
		}

		[Fact]
		public void MD5_window_hashes_typed_text()
		{
			Form form = Show(new CryptoMD5.CryptoMD5Form());
			form.Controls["text_to_encrypt"].Text = "hello\nworld";
			Click(form, "encrypt_btn");
			Assert.Equal("9195d0beb2a889e1be05ed6bb1954837", form.Controls["md5_text"].Text);
			form.Close();
		}

		[Fact]
		public void MD5_window_hashes_the_file_in_the_filename_label()
		{
			string file = Path.GetTempFileName();
			File.WriteAllText(file, "abc");
			Form form = Show(new CryptoMD5.CryptoMD5Form());
			form.Controls["filename"].Text = file;
			Click(form, "encrypt_file");
			Assert.Equal("900150983cd24fb0d6963f7d28e17f72", form.Controls["md5_file"].Text);
			form.Close();
		}

		[Fact]
		public void MD5_window_Exit_closes_it()
		{
			Form form = Show(new CryptoMD5.CryptoMD5Form());
			Click(form, "exit_btn");
			// Closing a form that was shown without a modal loop disposes it, which is what
			// IsDisposed checks.
			Assert.True(form.IsDisposed);
		}

		[Fact]
		public void DES_window_encrypts_decrypts_and_Exit_closes_it()
		{
			Form form = Show(new CryptoDES.Form1());
			const string text = "first line\nsecond line\nthird";
			Control password = form.Controls["password"], box = form.Controls["text_to_encrypt"];
			password.Text = "s3cret";
			box.Text = text;
			Click(form, "encrypt_btn");
			string encrypted = box.Text;
			Assert.NotEqual(text, encrypted);
			// The 28 characters, rounded up to whole 8-byte blocks, match the 32 bytes behind the
			// Base64 text.
			Assert.Equal(32, Convert.FromBase64String(encrypted).Length);
			Click(form, "decrypt_btn");
			Assert.Equal(text, box.Text);
			box.Text = encrypted;
			// The box holds the ciphertext again, so the changed password is the only reason the
			// text would not come back.
			password.Text = "other";
			Click(form, "decrypt_btn");
			Assert.NotEqual(text, box.Text);
			Click(form, "exit_btn");
			Assert.True(form.IsDisposed);
		}
	}
}
