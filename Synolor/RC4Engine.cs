using System;
using System.Text;

namespace Synolor
{
	/// <summary>
	/// RC4 stream cipher. Encrypt turns InClearText into CryptedText, the Base64 of the RC4 bytes
	/// of its UTF-8 form, so it survives the string that Export writes; Decrypt turns it back. A
	/// wrong key decrypts to other text rather than failing.
	/// </summary>
	public class RC4Engine
	{
		public string EncryptionKey;
		public string InClearText;
		public string CryptedText;

		public void Encrypt()
		{
			CryptedText = Convert.ToBase64String(Crypt(Encoding.UTF8.GetBytes(InClearText)));
		}

		public void Decrypt()
		{
			InClearText = Encoding.UTF8.GetString(Crypt(Convert.FromBase64String(CryptedText)));
		}

		private byte[] Crypt(byte[] data)
		{
			byte[] key = Encoding.UTF8.GetBytes(EncryptionKey);
			if (key.Length == 0)
				throw new ArgumentException("Under RC4, the password cannot be empty.");
			byte[] s = new byte[256];
			for (int i = 0; i < 256; i++)
				s[i] = (byte)i;
			for (int i = 0, j = 0; i < 256; i++)
			{
				j = (j + s[i] + key[i % key.Length]) & 255;
				byte t = s[i]; s[i] = s[j]; s[j] = t;
			}
			byte[] output = new byte[data.Length];
			for (int n = 0, i = 0, j = 0; n < data.Length; n++)
			{
				i = (i + 1) & 255;
				j = (j + s[i]) & 255;
				byte t = s[i]; s[i] = s[j]; s[j] = t;
				output[n] = (byte)(data[n] ^ s[(s[i] + s[j]) & 255]);
			}
			return output;
		}
	}
}
