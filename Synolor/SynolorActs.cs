/*
 * Encrypts text to a file and decrypts it back with one of AES, DES, RSA or RC4, using SPass and
 * GPass to ask for the settings. Export and Import both write and read a single length-prefixed
 * string through BinaryWriter/BinaryReader. The AES, DES and RSA helpers turn the bytes into
 * Base64 text, and RSA key files carry a BitStrength prefix that both directions parse
 * identically.
 */
using System;
using System.IO;
using System.Security.Cryptography;
using System.Text;
using System.Windows.Forms;
using Dena;


namespace Synolor {
	public class SynolorActs {
		/// <summary>
		/// Shared by every DESenc/DESdec call and overwritten each time with the current password
		/// bytes.
		/// </summary>
		private static byte[] bytes;
		
		/// <summary>
		/// Nothing is written when the dialog is not accepted. flag is returned unchanged either
		/// way.
		/// </summary>
		public bool Export(String Text,String Loc) {

			bool flag = true;
			SPass pass = new SPass();
			if(pass.ShowDialog() == DialogResult.OK)
			{
				string txtpass = pass.GetPass();
				
				String cryp = "";
				if(pass.alg == "AES")
				{
					cryp = AESenc(Text,txtpass);
				}
				else if (pass.alg == "DES")
				{		
						cryp = DESenc(Text,txtpass);

				}
				else if(pass.alg == "RSA")
				{
					// Reads the last file SPass saved, which is the public key when both saves
					// completed.
					StreamReader sr = new StreamReader(pass.SaveKeys.FileName,true);
					string all = sr.ReadToEnd();
					sr.Close();
					// Adding 14, the length of "</BitStrength>", cuts the prefix through the
					// closing tag. For example, "<BitStrength>1024</BitStrength><RSAKeyValue>..."
					// gives bits of that prefix and size 1024.
					string bits = all.Substring(0,all.IndexOf("</BitStrength>")+14);
					all = all.Replace(bits,"");
					int size = Convert.ToInt32(bits.Replace("<BitStrength>","").Replace("</BitStrength>",""));
					if (all != null)
					{
						cryp = RSAenc(Text,size,all);
					}
				}
				else
				{
					RC4Engine rc4 = new RC4Engine();
					rc4.EncryptionKey = txtpass;
					rc4.InClearText = Text;
					rc4.Encrypt();
					cryp = rc4.CryptedText;
				}
							
		
				if(File.Exists(Loc))
				{
					File.Delete(Loc);

				}
				// BinaryWriter.Write(string) stores a length prefix followed by UTF-8 bytes, which
				// Import's ReadString expects.
				using (BinaryWriter bw = new BinaryWriter(File.Open(Loc,FileMode.Create))){
						bw.Write(cryp);
				}
			}
			return flag;
		}
		
		
		public String Import(String file) {
			// The file is read before the password dialog appears, so an unreadable file fails
			// without prompting.
			BinaryReader b = new BinaryReader(File.Open(file,FileMode.Open));
			string s;
			try { s = b.ReadString(); }
			finally { b.Close(); }
			string outs = null;
			GPass g = new GPass();
			// Returns null when the dialog is cancelled or decryption throws.
			if(g.ShowDialog() == DialogResult.OK)
			{
				try{
				string pass = g.ReturnPass();
				if(g.alg == "AES")
				{
					outs =  AESdec(s,pass);
				}
				else if (g.alg == "DES")
				{		
						outs = DESdec(s,pass);
				}
				else if (g.alg == "RSA" && File.Exists(g.Passbox.Text))
				{
					StreamReader sr = new StreamReader(g.Passbox.Text,true);
					string all = sr.ReadToEnd();
					sr.Close();
					string bits = all.Substring(0,all.IndexOf("</BitStrength>")+14);
					all = all.Replace(bits,"");
					int size = Convert.ToInt32(bits.Replace("<BitStrength>","").Replace("</BitStrength>",""));
					outs = RSAdec(s,size,all);
				}
				else
				{
					RC4Engine rc4 = new RC4Engine();
					rc4.EncryptionKey = pass;
					rc4.CryptedText = s;
					rc4.Decrypt();
					outs = rc4.InClearText;
				}
			    	}
			catch(Exception ) {
				MessageBox.Show("The password you entered is invalid.","Invalid Password",MessageBoxButtons.OK,MessageBoxIcon.Error);
				b.Close();
			}

		    }
			return outs;
		
			
		}
		
		public static string AESenc(string clearText, string Password)
	    {
	        byte[] clearBytes = System.Text.Encoding.Unicode.GetBytes(clearText);
	        // The same fixed salt is used in AESdec, so a password always derives the same key and
	        // IV.
	        PasswordDeriveBytes pdb = new PasswordDeriveBytes(Password, System.Text.Encoding.ASCII.GetBytes("SALT_PLACEHOLDER"));
	        // Consecutive GetBytes calls continue one derived stream: the first 32 bytes form the
	        // AES-256 key and the next 16 the IV. AESdec must request them in the same order.
	        byte[] encryptedData = AESenc(clearBytes, pdb.GetBytes(32), pdb.GetBytes(16));
	        return Convert.ToBase64String(encryptedData);
	    }
		
		public static byte[] AESenc(byte[] clearData, byte[] Key, byte[] IV)
	    {
	        MemoryStream ms = new MemoryStream();
	        Rijndael alg = Rijndael.Create();
	        alg.Key = Key;
	        alg.IV = IV;
	        CryptoStream cs = new CryptoStream(ms, alg.CreateEncryptor(), CryptoStreamMode.Write);
	        cs.Write(clearData, 0, clearData.Length);
	        // Closing the CryptoStream writes the final padded block before the buffer is read.
	        cs.Close();
	        return ms.ToArray();
	    }
		
		public static string AESdec(string cipherText, string Password)
	    {
	        byte[] cipherBytes = Convert.FromBase64String(cipherText);
	        PasswordDeriveBytes pdb = new PasswordDeriveBytes(Password, System.Text.Encoding.ASCII.GetBytes("SALT_PLACEHOLDER"));
	        byte[] decryptedData = AESdec(cipherBytes, pdb.GetBytes(32), pdb.GetBytes(16));
	        return System.Text.Encoding.Unicode.GetString(decryptedData);
	    }

		public static byte[] AESdec(byte[] cipherData, byte[] Key, byte[] IV)
	    {
	        MemoryStream ms = new MemoryStream();
	        Rijndael alg = Rijndael.Create();
	        alg.Key = Key;
	        alg.IV = IV;
	        CryptoStream cs = new CryptoStream(ms, alg.CreateDecryptor(), CryptoStreamMode.Write);
	        cs.Write(cipherData, 0, cipherData.Length);
	        cs.Close();
	        return ms.ToArray();
	    }
		
		public static String DESenc(String orig, String pass) {
			// The ASCII password bytes serve as both key and IV. DES needs exactly 8 bytes, which
			// is why the dialogs enforce 8 characters.
			bytes = System.Text.Encoding.ASCII.GetBytes(pass);
			if( String.IsNullOrEmpty(orig) )
				throw new ArgumentNullException( "The text to be encrypted cannot empty." );
			DESCryptoServiceProvider desProvider = new DESCryptoServiceProvider();
			MemoryStream memStream = new MemoryStream();
			CryptoStream encStream = new CryptoStream( memStream,desProvider.CreateEncryptor(bytes,bytes),CryptoStreamMode.Write );
			StreamWriter strWriter = new StreamWriter( encStream );
			strWriter.Write( orig );
			strWriter.Flush();
			encStream.FlushFinalBlock();
			strWriter.Flush();
			// GetBuffer can be longer than the data, so only Length bytes are encoded.
			return Convert.ToBase64String( memStream.GetBuffer(), 0, (int)memStream.Length );
		}
		
		public static String DESdec(String cryptedString, String pass) {
			bytes = System.Text.Encoding.ASCII.GetBytes(pass);
			if( String.IsNullOrEmpty(cryptedString) ) {
				throw new ArgumentNullException("Synolor cannot decrypt an empty file.");
			}
			DESCryptoServiceProvider desProvider = new DESCryptoServiceProvider();
			MemoryStream memStream = new MemoryStream( Convert.FromBase64String(cryptedString) );
			CryptoStream encStream = new CryptoStream( memStream,desProvider.CreateDecryptor(bytes,bytes),CryptoStreamMode.Read );
			StreamReader strReader = new StreamReader(encStream);
			return strReader.ReadToEnd();
		} 
		
		public String RSAenc(string inputString, int dwKeySize, string xmlString)
		{
		
			System.Security.Cryptography.RSACryptoServiceProvider rsaCryptoServiceProvider = new System.Security.Cryptography.RSACryptoServiceProvider(dwKeySize);
			rsaCryptoServiceProvider.FromXmlString(xmlString);
			// Converts bits to bytes, e.g. 1024 bits gives 128.
			int keySize = dwKeySize / 8;

			byte[] bytes = System.Text.UTF32Encoding.UTF32.GetBytes(inputString);
			//The hash function in use by the .NET RSACryptoServiceProvider here is SHA1.
         
		//The required bytes, in addition to the output bytes, by the hash function is 2 * HashDigestBytes + 2

			int maxLength = keySize - 42;
			int dataLength = bytes.Length;
			// The loop runs iterations+1 times, so the last pass takes the remaining bytes. For
			// example, 200 bytes with max 86 gives blocks of 86, 86 and 28.
			int iterations = dataLength / maxLength;

			StringBuilder stringBuilder = new StringBuilder();
			for (int i = 0; i <= iterations; i++)
			{
		         byte[] tempBytes = new byte[
		            (dataLength - maxLength * i > maxLength) ? maxLength : dataLength - maxLength * i];
		         System.Buffer.BlockCopy(bytes, maxLength * i, tempBytes, 0, tempBytes.Length);
		         byte[] encryptedBytes = rsaCryptoServiceProvider.Encrypt(tempBytes, true);
		         //Below, Array.Reverse, toggles the byte array from little/ big endian
		         Array.Reverse(encryptedBytes);
		         // Each ciphertext block is keySize bytes, so its Base64 has a fixed length that
		         // RSAdec relies on to split the string.
		         stringBuilder.Append(Convert.ToBase64String(encryptedBytes));
			}
			
			return stringBuilder.ToString();
		}
		

		public string RSAdec(string inputString, int dwKeySize, string xmlString)
		{
		
			System.Security.Cryptography.RSACryptoServiceProvider rsaCryptoServiceProvider = new System.Security.Cryptography.RSACryptoServiceProvider(dwKeySize);
			rsaCryptoServiceProvider.FromXmlString(xmlString);

			// Base64 length of one block, rounded up to a full group of 4. For example, 128 bytes
			// gives 128%3=2, so 42*4+4 = 172 characters.
			int cipherbyteSize = (dwKeySize / 8 % 3 != 0) ? (((dwKeySize / 8) / 3) * 4) + 4 : ((dwKeySize / 8) / 3) * 4;
			int iterations = inputString.Length / cipherbyteSize;
			
			System.Collections.ArrayList arrList = new System.Collections.ArrayList();
			for (int i = 0; i < iterations; i++)
			{
		                 byte[] encryptedBytes = Convert.FromBase64String(inputString.Substring(cipherbyteSize * i, cipherbyteSize));
		                 // Reverses the byte order that RSAenc applied before encoding, restoring
		                 // what Decrypt expects.
		                 Array.Reverse(encryptedBytes);
		                arrList.AddRange(rsaCryptoServiceProvider.Decrypt(encryptedBytes, true));
			}

	
			// Concatenates the decrypted blocks and decodes them as UTF-32, matching RSAenc.
			return System.Text.UTF32Encoding.UTF32.GetString(arrList.ToArray(System.Type.GetType("System.Byte")) as byte[]);
		}	
		
		
	}
	
	
}
