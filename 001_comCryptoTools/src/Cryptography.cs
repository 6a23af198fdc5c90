using System;
using System.IO;
using System.Text;
using System.Security.Cryptography;

namespace com.CryptoTools
{
	/// <summary>
	/// Summary description for CryptoTripleDES.
	/// </summary>
	public class CryptoTripleDES
	{

		public CryptoTripleDES()
		{
			tripleDESCryptoServiceProvider = new TripleDESCryptoServiceProvider();
			tripleDESCryptoServiceProvider.Padding = PaddingMode.Zeros; 
			tripleDESCryptoServiceProvider.Mode=CipherMode.ECB;
		}
		/// <summary>
		/// create a triple DES encoder with IV
		/// </summary>
		public CryptoTripleDES(byte[] IV)
		{
			tripleDESCryptoServiceProvider = new TripleDESCryptoServiceProvider();
			tripleDESCryptoServiceProvider.Padding = PaddingMode.Zeros; 
			this.IV = IV;
		}


		/// <summary>
		/// return a encrypt data in byte[] format
		/// </summary>
		public byte[] Result
		{
			get
			{
				return result;
			}
		}
		/// <summary>
		/// set the triple des key
		/// </summary>
		public byte[] Key
		{
			set
			{
				desKey = value;
			}
			get
			{
				return desKey;
			}
		}
		/// <summary>
		/// Set the IV value
		/// </summary>
		public byte[] IV
		{
			set
			{
				m_IV = value;
				if (value != null )
					tripleDESCryptoServiceProvider.Mode=CipherMode.CBC; 
				else
					tripleDESCryptoServiceProvider.Mode=CipherMode.ECB; 
			}
			get
			{
				return m_IV;
			}
		}
		/// <summary>
		/// Derives a key suitable for triple DES from a password, salt, and pass count by using 
		/// MD5.  
		/// </summary>
		/// <param name="password">Password to use for key.</param>
		/// <param name="salt">Salt to use for key.  Should be non-null for greater security.</param>
		/// <param name="passCount">The number of passes to make over key.</param>
		public void DeriveKeyFromPassword(string password, byte[] salt, int passCount)
		{
			int size = password.Length;

			if (salt != null)
				size += salt.Length;

			byte[] saltPassword = new byte[size];
			saltPassword.Initialize();
			//copy the ASCII bytes into saltPassword
			ASCIIEncoding.ASCII.GetBytes(password).CopyTo(saltPassword, 0);

			// copy in the salt
			if(salt != null)
				salt.CopyTo(saltPassword,password.Length);
			Licensing.IsCheckLicense = false;
			CryptoMD5 wMD5 = new CryptoMD5();
			wMD5.Encrypt(saltPassword);

			//iterate through the MD5
			for(int i = 0; i < passCount - 1; i++)
				wMD5.Encrypt(wMD5.Result);

			//set the key
			desKey = wMD5.Result;
			Licensing.IsCheckLicense = true;

		}
		/// <summary>
		/// Main method to encrypt data using triple DES.
		/// 
		/// </summary>
		/// <param name="dataIn">byte Array to encrypt.</param>
		public void Encrypt(byte[] dataIn)
		{
			Licensing.CheckLicence();
			//set padding to 8 bytes
			int paddingBytes = tripleDESCryptoServiceProvider.BlockSize/8;

			//must reallocate space to account for additional 
			//padding bytes
			int bytesToProcess = dataIn.Length;

			if( (dataIn.Length % paddingBytes) != 0)
				bytesToProcess += paddingBytes;
			
			//allocate space for the bytes
			byte[] processBytes = new byte[bytesToProcess];

			if(processBytes == null)
				return;
			//initialize them
			processBytes.Initialize();

			//copy inBytes to temp
			dataIn.CopyTo(processBytes, 0);

			//how many bytes do you have to add?
			byte numToAdd = (byte)(dataIn.Length % paddingBytes);

			//pad the end of the array
			for(int i = processBytes.Length - 1; i > processBytes.Length - 1 - numToAdd; i--)
				processBytes[i] = 0;

			//create the streams and such
			MemoryStream memoryStream = new MemoryStream();

			CryptoStream cryptoStream = new CryptoStream(memoryStream, 
				tripleDESCryptoServiceProvider.CreateEncryptor(desKey, m_IV),
				CryptoStreamMode.Write);
			//encrypt the data
			cryptoStream.Write(processBytes, 0, processBytes.Length);

			result = new byte[memoryStream.Length];
			memoryStream.Seek(0, SeekOrigin.Begin);
			memoryStream.Read(result,0,result.Length);

			//tell the world that you are done here
			cryptoStream.Close();
			memoryStream.Close();
		}
		/// <summary>
		/// Main method to decrypt data using triple DES.
		/// 
		/// </summary>
		/// <param name="dataIn">byte Array to decrypt.</param>
		public void Decrypt(byte[] dataIn)
		{
			Licensing.CheckLicence();
			MemoryStream memoryStream = new MemoryStream();
			CryptoStream cryptoStream = new CryptoStream(memoryStream, 
				tripleDESCryptoServiceProvider.CreateDecryptor(desKey, m_IV), 
				CryptoStreamMode.Write);
			// decrypt data

			cryptoStream.Write(dataIn, 0, dataIn.Length);
			result = new byte[memoryStream.Length];
			memoryStream.Seek(0, SeekOrigin.Begin);
			memoryStream.Read(result,0,result.Length);
			//tell the world that you are done here
			cryptoStream.Close();
			memoryStream.Close();
		}

		/// <summary>
		/// Encrypts a file using triple DES.
		/// Uses FileStream to read in source file.
		/// </summary>
		/// <param name="sourceFilename">File to encrypt.</param>
		/// <param name="targetFilename">Output file with encrypted data in it.</param>
		public void EncryptFile(String sourceFilename, String targetFilename)
		{

			FileStream fsSource = new FileStream(sourceFilename,
				FileMode.Open,FileAccess.Read);
			byte[] btSource;

			// Read source file
			btSource = new byte[fsSource.Length];
			fsSource.Read(btSource,0,(int)fsSource.Length);
			fsSource.Close();

			Encrypt(btSource);

			if(targetFilename == null || targetFilename.Equals(""))
				return;

			FileStream fsEncrypted = new FileStream(targetFilename,
				FileMode.Create,FileAccess.Write);
			// write out encrypted file
			fsEncrypted.Write(Result, 0, Result.Length);
			fsEncrypted.Close();

		}
		/// <summary>
		/// Decrypts a file using triple DES.
		/// Uses FileStream to read in source file.
		/// </summary>
		/// <param name="sourceFilename">File to decrypt.</param>
		/// <param name="targetFilename">Output file with decrypted data in it.</param>
		public void DecryptFile(String sourceFilename, String targetFilename)
		{
			FileStream fsSource = new FileStream(sourceFilename,
				FileMode.Open,FileAccess.Read);
			byte[] btSource;

			// Read source file
			btSource = new byte[fsSource.Length];
			fsSource.Read(btSource,0,(int)fsSource.Length);
			fsSource.Close();
			
			Decrypt(btSource);

			if(targetFilename == null || targetFilename.Equals(""))
				return;

			FileStream fsDecrypt = new FileStream(targetFilename,
				FileMode.Create,FileAccess.Write);
			// write out decrypted file
			fsDecrypt.Write(Result, 0, Result.Length);
			fsDecrypt.Close();

		}
		/// <summary>
		/// Encrypts a string using triple DES.
		/// Uses default encoding conversion of the string
		/// </summary>
		/// <param name="textIn">String to encrypt.</param>
		public void EncryptText(String textIn)
		{
			byte[] dataIn = Encoding.Default.GetBytes(textIn);
			Encrypt(dataIn);
		}

		/// <summary>
		/// Decrypts triple DES encrypted data to a string
		/// Converts bytes back with the default encoding
		/// </summary>
		/// <param name="dataIn">Encrypted data</param>
		/// <returns>Decrypted string.</returns>
		public string DecryptText(byte[] dataIn)
		{
			Decrypt(dataIn);
			Decoder decoder = Encoding.Default.GetDecoder();
			int len = decoder.GetCharCount(result,0,result.Length);
			char[] charArray = new char[len];
			decoder.GetChars(result,0,result.Length,charArray,0);
			String textOut = new String(charArray);
			return textOut.TrimEnd('\0');
		}


		/// <summary>
		/// Encrypts a string using triple DES.
		/// Uses Unicode conversion of the string
		/// </summary>
		/// <param name="textIn">String to encrypt.</param>
		public void EncryptTextU(String textIn)
		{
			byte[] dataIn = Encoding.Unicode.GetBytes(textIn);
			Encrypt(dataIn);
		}

		/// <summary>
		/// Decrypts triple DES encrypted data to a string
		/// Converts bytes back to Unicode
		/// </summary>
		/// <param name="dataIn">Encrypted data</param>
		/// <returns>Decrypted string.</returns>
		public string DecryptTextU(byte[] dataIn)
		{
			Decrypt(dataIn);
			Decoder decoder = Encoding.Unicode.GetDecoder();
			int len = decoder.GetCharCount(result,0,result.Length);
			char[] charArray = new char[len];
			decoder.GetChars(result,0,result.Length,charArray,0);
			String textOut = new String(charArray);
			return textOut.TrimEnd('\0');
		}

		private System.Security.Cryptography.TripleDES tripleDESCryptoServiceProvider;

		private byte[] m_IV;

		private byte[] result;
		// This is our desKey
		private byte[] desKey = new byte[24];
	}
	/// <summary>
	/// Summary description for CryptoDES.
	/// </summary>
	public class CryptoDES
	{

		public CryptoDES()
		{
			desCryptoServiceProvider = new DESCryptoServiceProvider();
			desCryptoServiceProvider.Padding = PaddingMode.Zeros; 
			desCryptoServiceProvider.Mode=CipherMode.ECB;
		}
		/// <summary>
		/// create a dES encoder with IV
		/// </summary>
		public CryptoDES(byte[] IV)
		{
			desCryptoServiceProvider = new DESCryptoServiceProvider();
			desCryptoServiceProvider.Padding = PaddingMode.Zeros; 
			desCryptoServiceProvider.Mode=CipherMode.CBC;
			m_IV = IV;
		}
		/// <summary>
		/// return a encrypt data in byte[] format
		/// </summary>
		public byte[] Result
		{
			get
			{
				return result;
			}
		}
		/// <summary>
		/// set the Des key
		/// </summary>
		public byte[] Key
		{
			set
			{
				desKey = value;
			}
			get
			{
				return desKey;
			}
		}
		/// <summary>
		/// Set the IV value
		/// </summary>
		public byte[] IV
		{
			set
			{
				m_IV = value;
				if (value != null )
    				desCryptoServiceProvider.Mode=CipherMode.CBC;
				else
    				desCryptoServiceProvider.Mode=CipherMode.ECB;
			}
			get
			{
				return m_IV;
			}
		}
		/// <summary>
		/// Derives a key suitable for DES from a password, salt, and pass count by using 
		/// MD5.  
		/// </summary>
		/// <param name="password">Password to use for key.</param>
		/// <param name="salt">Salt to use for key.  Should be non-null for greater security.</param>
		/// <param name="passCount">The number of passes to make over key.</param>
		public void DeriveKeyFromPassword(string password, byte[] salt, int passCount)
		{
			int size = password.Length;

			if (salt != null)
				size += salt.Length;

			byte[] saltPassword = new byte[size];
			saltPassword.Initialize();
			//copy the ASCII bytes into saltPassword
			ASCIIEncoding.ASCII.GetBytes(password).CopyTo(saltPassword, 0);

			// copy in the salt
			if(salt != null)
				salt.CopyTo(saltPassword,password.Length);
			Licensing.IsCheckLicense = false;
			CryptoMD5 wMD5 = new CryptoMD5();
			wMD5.Encrypt(saltPassword);

			//iterate through the MD5
			for(int i = 0; i < passCount - 1; i++)
				wMD5.Encrypt(wMD5.Result);

			//set the key
			desKey = new byte[8];
			for(int i=0; i < 8; i++)
				desKey[i] = wMD5.Result[i];
			Licensing.IsCheckLicense = true;


		}
		/// <summary>
		/// Main method to encrypt data using DES.
		/// 
		/// </summary>
		/// <param name="dataIn">byte Array to encrypt.</param>
		public void Encrypt(byte[] dataIn)
		{
			Licensing.CheckLicence();
			//set padding to 8 bytes
			int paddingBytes = desCryptoServiceProvider.BlockSize/8;

			//must reallocate space to account for additional 
			//padding bytes
			int bytesToProcess = dataIn.Length;

			if( (dataIn.Length % paddingBytes) != 0)
				bytesToProcess += paddingBytes;
			
			//allocate space for the bytes
			byte[] processBytes = new byte[bytesToProcess];

			if(processBytes == null)
				return;
			//initialize them
			processBytes.Initialize();

			//copy inBytes to temp
			dataIn.CopyTo(processBytes, 0);

			//how many bytes do you have to add?
			byte numToAdd = (byte)(dataIn.Length % paddingBytes);

			//pad the end of the array
			for(int i = processBytes.Length - 1; i > processBytes.Length - 1 - numToAdd; i--)
				processBytes[i] = 0;

			//create the streams and such
			MemoryStream memoryStream = new MemoryStream();

			CryptoStream cryptoStream = new CryptoStream(memoryStream, 
				desCryptoServiceProvider.CreateEncryptor(desKey, m_IV),
				CryptoStreamMode.Write);
			//encrypt the data
			cryptoStream.Write(processBytes, 0, processBytes.Length);

			result = new byte[memoryStream.Length];
			memoryStream.Seek(0, SeekOrigin.Begin);
			memoryStream.Read(result,0,result.Length);

			//tell the world that you are done here
			cryptoStream.Close();
			memoryStream.Close();
		}
		/// <summary>
		/// Main method to decrypt data using DES.
		/// 
		/// </summary>
		/// <param name="dataIn">byte Array to decrypt.</param>
		public void Decrypt(byte[] dataIn)
		{
			Licensing.CheckLicence();
			MemoryStream memoryStream = new MemoryStream();
			CryptoStream cryptoStream = new CryptoStream(memoryStream, 
				desCryptoServiceProvider.CreateDecryptor(desKey, m_IV), 
				CryptoStreamMode.Write);
			// decrypt data

			cryptoStream.Write(dataIn, 0, dataIn.Length);
			result = new byte[memoryStream.Length];
			memoryStream.Seek(0, SeekOrigin.Begin);
			memoryStream.Read(result,0,result.Length);
			//tell the world that you are done here
			cryptoStream.Close();
			memoryStream.Close();
		}

		/// <summary>
		/// Encrypts a file using DES.
		/// Uses FileStream to read in source file.
		/// </summary>
		/// <param name="sourceFilename">File to encrypt.</param>
		/// <param name="targetFilename">Output file with encrypted data in it.</param>
		public void EncryptFile(String sourceFilename, String targetFilename)
		{

			FileStream fsSource = new FileStream(sourceFilename,
				FileMode.Open,FileAccess.Read);
			byte[] btSource;

			// Read source file
			btSource = new byte[fsSource.Length];
			fsSource.Read(btSource,0,(int)fsSource.Length);
			fsSource.Close();

			Encrypt(btSource);

			if(targetFilename == null || targetFilename.Equals(""))
				return;

			FileStream fsEncrypted = new FileStream(targetFilename,
				FileMode.Create,FileAccess.Write);
			// write out encrypted file
			fsEncrypted.Write(Result, 0, Result.Length);
			fsEncrypted.Close();

		}
		/// <summary>
		/// Decrypts a file using DES.
		/// Uses FileStream to read in source file.
		/// </summary>
		/// <param name="sourceFilename">File to decrypt.</param>
		/// <param name="targetFilename">Output file with decrypted data in it.</param>
		public void DecryptFile(String sourceFilename, String targetFilename)
		{
			FileStream fsSource = new FileStream(sourceFilename,
				FileMode.Open,FileAccess.Read);
			byte[] btSource;

			// Read source file
			btSource = new byte[fsSource.Length];
			fsSource.Read(btSource,0,(int)fsSource.Length);
			fsSource.Close();
			
			Decrypt(btSource);

			if(targetFilename == null || targetFilename.Equals(""))
				return;

			FileStream fsDecrypt = new FileStream(targetFilename,
				FileMode.Create,FileAccess.Write);
			// write out decrypted file
			fsDecrypt.Write(Result, 0, Result.Length);
			fsDecrypt.Close();

		}
		/// <summary>
		/// Encrypts a string using DES.
		/// Uses default encoding conversion of the string
		/// </summary>
		/// <param name="textIn">String to encrypt.</param>
		public void EncryptText(String textIn)
		{
			byte[] dataIn = Encoding.Default.GetBytes(textIn);
			Encrypt(dataIn);
		}

		/// <summary>
		/// Decrypts DES encrypted data to a string
		/// Converts bytes back with the default encoding
		/// </summary>
		/// <param name="dataIn">Encrypted data</param>
		/// <returns>Decrypted string.</returns>
		public string DecryptText(byte[] dataIn)
		{
			Decrypt(dataIn);
			Decoder decoder = Encoding.Default.GetDecoder();
			int len = decoder.GetCharCount(result,0,result.Length);
			char[] charArray = new char[len];
			decoder.GetChars(result,0,result.Length,charArray,0);
			String textOut = new String(charArray);
			return textOut.TrimEnd('\0');
		}


		/// <summary>
		/// Encrypts a string using DES.
		/// Uses Unicode conversion of the string
		/// </summary>
		/// <param name="textIn">String to encrypt.</param>
		public void EncryptTextU(String textIn)
		{
			byte[] dataIn = Encoding.Unicode.GetBytes(textIn);
			Encrypt(dataIn);
		}

		/// <summary>
		/// Decrypts DES encrypted data to a string
		/// Converts bytes back to Unicode
		/// </summary>
		/// <param name="dataIn">Encrypted data</param>
		/// <returns>Decrypted string.</returns>
		public string DecryptTextU(byte[] dataIn)
		{
			Decrypt(dataIn);
			Decoder decoder = Encoding.Unicode.GetDecoder();
			int len = decoder.GetCharCount(result,0,result.Length);
			char[] charArray = new char[len];
			decoder.GetChars(result,0,result.Length,charArray,0);
			String textOut = new String(charArray);
			return textOut.TrimEnd('\0');
		}

		private System.Security.Cryptography.DES desCryptoServiceProvider;

		private byte[] m_IV;

		private byte[] result;
		// This is our desKey
		private byte[] desKey = new byte[8];
	}
	/// <summary>
	/// Summary description for CryptoRSA.
	/// </summary>
	public class CryptoRSA
	{
		/// <summary>
		/// return a encrypt data in byte[] format
		/// </summary>
		public byte[] Result
		{
			get
			{
				return result;
			}
		}
		public CryptoRSA()
		{
			CspParameters cspParams = new CspParameters();
			cspParams.Flags = CspProviderFlags.UseDefaultKeyContainer;
			RSA = new RSACryptoServiceProvider(cspParams);
		}
		public void importXmlKey(string key)
		{
			// own key, so that the default container's key is not overwritten
			RSA = new RSACryptoServiceProvider();
			RSA.FromXmlString(key);

		}
		public string xmlExportKey(bool withPrivate)
		{
			return RSA.ToXmlString(withPrivate);
		}
		public void GenerateKeyPair()
		{
			// a fresh key pair, not the one kept in the default container
			RSA = new RSACryptoServiceProvider();
			

		}
		public void Encrypt(byte[] dataIn)
		{
			result = RSA.Encrypt(dataIn, false);
			
		}
		public void Decrypt(byte[] dataIn)
		{
			result = RSA.Decrypt(dataIn, false);
		}

		public void EncryptText(String textIn)
		{
			byte[] dataIn = Encoding.Default.GetBytes(textIn);
			Encrypt(dataIn);
		}
		public string DecryptText(byte[] dataIn)
		{
			Decrypt(dataIn);

			string textOut = Encoding.Default.GetString(result);
			return textOut.TrimEnd('\0');
		}

		private byte[] result;
		private System.Security.Cryptography.RSACryptoServiceProvider RSA ;

	}
	/// <summary>
	/// Summary description for CryptoMD5.
	/// </summary>
	public class CryptoMD5
	{
		private byte[] result;
		public CryptoMD5()
		{
			
		}
		public byte[] Result
		{
			get 
			{
				return result;
			}
		}

		public string Encrypt(byte[] dataIn)
		{
			Licensing.CheckLicence();
			//declare md5 class
			MD5 md5 = new MD5CryptoServiceProvider();

			// compute the hash value
			result = md5.ComputeHash(dataIn); 

			//convert to a string
			StringBuilder sb = new StringBuilder(result.Length * 2);

			for (int i = 0; i < result.Length; i++)
				//convert each byte to hex string
				sb.Append(result[i].ToString("x2"));
		
			//return the string
			return sb.ToString();
		}
		public string EncryptFile(String sourceFilename)
		{
			FileStream fsSource = new FileStream(sourceFilename,
				FileMode.Open,FileAccess.Read);
			byte[] btSource;

			// Read source file
			btSource = new byte[fsSource.Length];
			fsSource.Read(btSource,0,(int)fsSource.Length);
			fsSource.Close();

			return Encrypt(btSource);

		}
		public string EncryptText(String textIn)
		{
			//convert string to array
			byte[] dataIn = Encoding.Default.GetBytes(textIn);
			Encrypt(dataIn);
			//convert to a string
			StringBuilder sb = new StringBuilder(result.Length * 2);

			for (int i = 0; i < result.Length; i++)
				//convert each byte to hex string
				sb.Append(result[i].ToString("x2"));
		
			//return the string
			return sb.ToString();
		}
		public string EncryptTextU(String textIn)
		{
			//convert string to array
			byte[] dataIn = Encoding.Unicode.GetBytes(textIn);
			Encrypt(dataIn);
			//convert to a string
			StringBuilder sb = new StringBuilder(result.Length * 2);

			for (int i = 0; i < result.Length; i++)
				//convert each byte to hex string
				sb.Append(result[i].ToString("x2"));

			return sb.ToString();
		}

	}
	/// <summary>
	/// Summary description for CryptoBase64.
	/// </summary>
	public class CryptoBase64
	{
		private byte[] result;


		public CryptoBase64()
		{
		}


		/// <summary>
		/// return a encrypt data in byte[] format
		/// </summary>
		public byte[] Result
		{
			get
			{
				return result;
			}
		}

		//
		// CryptoBase64 Encoder
		//
		public string Encrypt(byte[] dataIn)
		{
			Licensing.CheckLicence();
			// Encodes an array of 8-bit unsigned integers using the Base 64 encoding scheme.

			string s = Convert.ToBase64String(dataIn);
			char[] c = s.ToCharArray();
			result = new byte[c.Length];
			for(int i=0; i < c.Length; i ++)
			{
				result[i] = (byte)c[i];
			}
			return s;
		}
		public void Decrypt(string dataIn)
	{ 
		Licensing.CheckLicence();
			// Converts the string to its binary equivalent.
			result = System.Convert.FromBase64String(dataIn);		

		}
		
		public void Decrypt(byte[] dataIn)
	{
		Licensing.CheckLicence();
			// Converts the string to its binary equivalent.
			string dataOut = System.Text.Encoding.ASCII.GetString(dataIn);
			result = System.Convert.FromBase64String(dataOut);		
			
		}


		/// <summary>
		/// encrypt a file
		/// </summary>
		/// <param name="sourceFilename"></param>
		/// <param name="targetFilename"></param>
		public string EncryptFile(String sourceFilename, String targetFilename)
		{
			FileStream fsSource = new FileStream(sourceFilename,
				FileMode.Open,FileAccess.Read);
			byte[] btSource;

			// Read source file
			btSource = new byte[fsSource.Length];
			fsSource.Read(btSource, 0, (int)fsSource.Length);
			fsSource.Close();

			string dataOut = Encrypt(btSource);

			if(targetFilename == null || targetFilename.Equals(""))
				return dataOut;

			FileStream fsEncrypted = new FileStream(targetFilename,
				FileMode.Create,FileAccess.Write);
			// write out encrypted file
			fsEncrypted.Write(Result, 0, Result.Length);
			fsEncrypted.Close();
			return dataOut;

		}


		/// <summary>
		/// decrypt a file
		/// </summary>
		/// <param name="sourceFilename"></param>
		/// <param name="targetFilename"></param>
        public void DecryptFile(string sourceFilename, string targetFilename)
		{
			FileStream fsSource = new FileStream(sourceFilename,
				FileMode.Open,FileAccess.Read);
			byte[] btSource;

			// Read source file
			btSource = new byte[fsSource.Length];
			fsSource.Read(btSource,0,(int)fsSource.Length);
			fsSource.Close();

			char[] arrString = new char[btSource.Length];
			//copy byte array to char array
			btSource.CopyTo(arrString,0);

			string dataIn = new string(arrString);

			Decrypt(dataIn);
			
			if(targetFilename == null || targetFilename.Equals(""))
				return;

			FileStream fsDecrypt = new FileStream(targetFilename,
				FileMode.Create,FileAccess.Write);
			// write out decrypted file
			fsDecrypt.Write(Result, 0, Result.Length);
			fsDecrypt.Close();
			
		}


		/// <summary>
		/// save with ascii encoding
		/// </summary>
		/// <param name="textIn"></param>
		/// <returns></returns>
		public string EncryptText(String textIn)
		{
			byte[] dataIn = Encoding.ASCII.GetBytes(textIn);
			return Encrypt(dataIn);
		}


		/// <summary>
		/// save with unicode encoding
		/// </summary>
		/// <param name="textIn"></param>
		/// <returns></returns>
		public string EncryptTextU(String textIn)
		{
			byte[] dataIn = Encoding.Unicode.GetBytes(textIn);
			return Encrypt(dataIn);
		}


		/// <summary>
		/// default encoding decode 
		/// </summary>
		/// <param name="dataIn"></param>
		/// <returns></returns>
		public string DecryptText(String dataIn)
		{
			Decrypt(dataIn);
			
			Decoder decoder = Encoding.Default.GetDecoder();
			int len = decoder.GetCharCount(result,0,result.Length);
			char[] charArray = new char[len];
			decoder.GetChars(result,0,result.Length,charArray,0);
			String textOut = new String(charArray);
			return textOut;

		}
		/// <summary>
		/// default encoding decode with trim
		/// </summary>
		/// <param name="dataIn"></param>
		/// <returns></returns>
		public string DecryptText(byte[] dataIn)
		{
			Decrypt(dataIn);
			
			Decoder decoder = Encoding.Default.GetDecoder();
			int len = decoder.GetCharCount(result,0,result.Length);
			char[] charArray = new char[len];
			decoder.GetChars(result,0,result.Length,charArray,0);
			String textOut = new String(charArray);
			return textOut.TrimEnd('\0');

		}
		/// <summary>
		/// unicode decode
		/// </summary>
		/// <param name="dataIn"></param>
		/// <returns></returns>
		public string DecryptTextU(String dataIn)
		{

			Decrypt(dataIn);
			
			Decoder decoder = Encoding.Unicode.GetDecoder();
			int len = decoder.GetCharCount(result,0,result.Length);
			char[] charArray = new char[len];
			decoder.GetChars(result,0,result.Length,charArray,0);
			String textOut = new String(charArray);
			return textOut;
		}
		/// <summary>
		/// unicode decode with trim
		/// </summary>
		/// <param name="dataIn"></param>
		/// <returns></returns>
		public string DecryptTextU(byte[] dataIn)
		{

			Decrypt(dataIn);
			
			Decoder decoder = Encoding.Unicode.GetDecoder();
			int len = decoder.GetCharCount(result,0,result.Length);
			char[] charArray = new char[len];
			decoder.GetChars(result,0,result.Length,charArray,0);
			String textOut = new String(charArray);
			return textOut.TrimEnd('\0');
		}
	}
}
