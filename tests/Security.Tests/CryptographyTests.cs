/*
 * Tests the CryptoTools classes (DES, Triple DES, RSA, MD5 and Base64) through their byte, text,
 * Unicode text and file methods. The symmetric tests create instances by reflection and call them
 * through dynamic, so one test body covers both cipher types. A second, fresh instance with the
 * same IV, password and salt does the decrypting, which shows the key depends only on those
 * inputs. Most methods leave their output in Result, which the tests check or pass to the matching
 * decrypt call.
 */
using System;
using System.IO;
using System.Text;
using Xunit;

namespace Security.Tests
{
	using com.CryptoTools;

	public class SymmetricTests
	{
		/// <summary>
		/// Eight bytes, the block size of DES and Triple DES; passing null instead selects the
		/// parameterless constructor.
		/// </summary>
		static readonly byte[] iv = { 1, 2, 3, 4, 5, 6, 7, 8 };
		const string text = "Line one\r\nline two";

		/// <summary>
		/// Uses the IV constructor only when an IV is given, then derives the key from password and
		/// salt with 1000 iterations; a null salt is passed through unchanged.
		/// </summary>
		static dynamic Create(Type type, byte[] IV, string password, byte[] salt)
		{
			dynamic crypto = IV == null ? Activator.CreateInstance(type) : Activator.CreateInstance(type, IV);
			crypto.DeriveKeyFromPassword(password, salt, 1000);
			return crypto;
		}

		[Theory]
		[InlineData(typeof(CryptoDES), false)]
		[InlineData(typeof(CryptoDES), true)]
		[InlineData(typeof(CryptoTripleDES), false)]
		[InlineData(typeof(CryptoTripleDES), true)]
		public void Text_round_trips_with_and_without_IV(Type type, bool withIV)
		{
			dynamic sender = Create(type, withIV ? iv : null, "secret", null);
			sender.EncryptText(text);
			byte[] encrypted = sender.Result;
			// The ciphertext must differ from the plain bytes, so a method that handed back its
			// input would fail here.
			Assert.NotEqual(Encoding.Default.GetBytes(text), encrypted);
			Assert.Equal(text, Create(type, withIV ? iv : null, "secret", null).DecryptText(encrypted));
		}

		[Theory]
		[InlineData(typeof(CryptoDES))]
		[InlineData(typeof(CryptoTripleDES))]
		public void Unicode_text_round_trips(Type type)
		{
			dynamic sender = Create(type, null, "secret", null);
			sender.EncryptTextU("Grüße, Ωμέγα");
			Assert.Equal("Grüße, Ωμέγα", Create(type, null, "secret", null).DecryptTextU(sender.Result));
		}

		[Theory]
		[InlineData(typeof(CryptoDES))]
		[InlineData(typeof(CryptoTripleDES))]
		public void File_round_trips(Type type)
		{
			byte[] salt = { 9, 8, 7 };
			string plain = Path.GetTempFileName(), encrypted = plain + ".enc", decrypted = plain + ".dec";
			// Sixteen ASCII bytes fill exactly two 8-byte blocks, so the decrypted file can be
			// compared byte for byte with no trailing padding.
			File.WriteAllBytes(plain, Encoding.ASCII.GetBytes("sixteen bytes!!!"));
			Create(type, iv, "secret", salt).EncryptFile(plain, encrypted);
			Create(type, iv, "secret", salt).DecryptFile(encrypted, decrypted);
			Assert.NotEqual(File.ReadAllBytes(plain), File.ReadAllBytes(encrypted));
			Assert.Equal(File.ReadAllBytes(plain), File.ReadAllBytes(decrypted));
		}

		[Theory]
		[InlineData(typeof(CryptoDES))]
		[InlineData(typeof(CryptoTripleDES))]
		public void Wrong_password_or_salt_does_not_give_the_text_back(Type type)
		{
			dynamic sender = Create(type, null, "secret", new byte[] { 1 });
			sender.EncryptText(text);
			// These passwords differ only in case, and the next line changes only the salt, so
			// each input must affect the key on its own.
			Assert.NotEqual(text, Create(type, null, "Secret", new byte[] { 1 }).DecryptText(sender.Result));
			Assert.NotEqual(text, Create(type, null, "secret", new byte[] { 2 }).DecryptText(sender.Result));
		}

		[Theory]
		[InlineData(typeof(CryptoDES), 16)]
		[InlineData(typeof(CryptoDES), 13)]
		[InlineData(typeof(CryptoTripleDES), 16)]
		[InlineData(typeof(CryptoTripleDES), 13)]
		public void Input_is_zero_padded_to_whole_blocks(Type type, int length)
		{
			// The data bytes run from 1 to length and none is zero, so padding zeros in the output
			// can be told apart from the data.
			byte[] data = new byte[length];
			for (int i = 0; i < length; i++)
				data[i] = (byte)(i + 1);
			dynamic crypto = Create(type, iv, "secret", null);
			crypto.Encrypt(data);
			// 16 bytes gain no extra block, while 13 bytes are filled out to the end of the second
			// 8-byte block, so both give 16. Decrypting the 13-byte case gives the data followed
			// by three zero bytes.
			Assert.Equal(16, crypto.Result.Length);
			crypto.Decrypt(crypto.Result);
			byte[] padded = new byte[16];
			data.CopyTo(padded, 0);
			Assert.Equal(padded, crypto.Result);
		}

		[Fact]
		public void Empty_target_file_name_writes_no_file()
		{
			string dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
			Directory.CreateDirectory(dir);
			string source = Path.Combine(dir, "source.txt");
			File.WriteAllText(source, "aGVsbG8=");
			dynamic des = Create(typeof(CryptoDES), null, "secret", null);
			// Empty and null target names must not create files; the last assertion checks that
			// only the source file remains in the directory.
			des.EncryptFile(source, "");
			des.DecryptFile(source, null);
			Create(typeof(CryptoTripleDES), iv, "secret", null).EncryptFile(source, "");
			CryptoBase64 base64 = new CryptoBase64();
			// With no target file, Base64 EncryptFile still returns the encoded contents, and
			// DecryptFile leaves the decoded bytes in Result.
			Assert.Equal("YUdWc2JHOD0=", base64.EncryptFile(source, ""));
			base64.DecryptFile(source, "");
			Assert.Equal("hello", Encoding.ASCII.GetString(base64.Result));
			Assert.Single(Directory.GetFiles(dir));
		}
	}

	public class RSATests
	{
		[Fact]
		public void Key_pair_encrypts_and_decrypts_text()
		{
			CryptoRSA rsa = new CryptoRSA();
			rsa.GenerateKeyPair();
			rsa.EncryptText("attack at dawn");
			Assert.Equal("attack at dawn", rsa.DecryptText(rsa.Result));
			// A second, independently generated key pair must export a different public key.
			CryptoRSA second = new CryptoRSA();
			second.GenerateKeyPair();
			Assert.NotEqual(rsa.xmlExportKey(false), second.xmlExportKey(false));
		}

		[Fact]
		public void Exported_public_key_encrypts_for_the_private_key()
		{
			CryptoRSA owner = new CryptoRSA();
			owner.GenerateKeyPair();
			string publicKey = owner.xmlExportKey(false);
			// In the XML key format the D element holds the private exponent, so it must appear
			// only when the private part is exported.
			Assert.DoesNotContain("<D>", publicKey);
			Assert.Contains("<D>", owner.xmlExportKey(true));
			CryptoRSA sender = new CryptoRSA();
			sender.importXmlKey(publicKey);
			sender.EncryptText("attack at dawn");
			Assert.Equal("attack at dawn", owner.DecryptText(sender.Result));
		}
	}

	public class MD5Tests
	{
		[Fact]
		public void Hex_digests_of_bytes_text_and_unicode_text()
		{
			CryptoMD5 md5 = new CryptoMD5();
			// Expected digests are those of empty input and of "abc"; the Unicode variant hashes
			// different bytes, so its digest differs.
			Assert.Equal("d41d8cd98f00b204e9800998ecf8427e", md5.Encrypt(new byte[0]));
			Assert.Equal("900150983cd24fb0d6963f7d28e17f72", md5.EncryptText("abc"));
			Assert.Equal("ce1473cf80c6b3fda8e3dfc006adc315", md5.EncryptTextU("abc"));
			// The methods return hex strings, while Result keeps the 16 raw digest bytes.
			Assert.Equal(16, md5.Result.Length);
		}

		[Fact]
		public void Hex_digest_of_a_file()
		{
			string file = Path.GetTempFileName();
			File.WriteAllText(file, "abc");
			Assert.Equal("900150983cd24fb0d6963f7d28e17f72", new CryptoMD5().EncryptFile(file));
		}
	}

	public class Base64Tests
	{
		[Fact]
		public void Bytes_text_and_unicode_text_encode_and_decode()
		{
			CryptoBase64 base64 = new CryptoBase64();
			Assert.Equal("AAEC/w==", base64.Encrypt(new byte[] { 0, 1, 2, 255 }));
			base64.Decrypt(base64.Result);
			Assert.Equal(new byte[] { 0, 1, 2, 255 }, base64.Result);
			Assert.Equal("aGVsbG8=", base64.EncryptText("hello"));
			Assert.Equal("hello", base64.DecryptText(base64.Result));
			Assert.Equal("hello", base64.DecryptText("aGVsbG8="));
			// The Unicode variants encode two bytes per character, so "hi" becomes four bytes and
			// eight Base64 characters.
			Assert.Equal("aABpAA==", base64.EncryptTextU("hi"));
			Assert.Equal("hi", base64.DecryptTextU(base64.Result));
			Assert.Equal("hi", base64.DecryptTextU("aABpAA=="));
		}

		[Fact]
		public void File_round_trips()
		{
			string plain = Path.GetTempFileName(), encoded = plain + ".b64", decoded = plain + ".out";
			File.WriteAllBytes(plain, new byte[] { 0, 1, 2, 255, 10 });
			CryptoBase64 base64 = new CryptoBase64();
			Assert.Equal("AAEC/wo=", base64.EncryptFile(plain, encoded));
			Assert.Equal("AAEC/wo=", File.ReadAllText(encoded));
			base64.DecryptFile(encoded, decoded);
			Assert.Equal(File.ReadAllBytes(plain), File.ReadAllBytes(decoded));
		}
	}
}
