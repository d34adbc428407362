// SKELETON: to be filled by the Synolor work (issue 4).
namespace Synolor
{
    public class RC4Engine
    {
        public string EncryptionKey;
        public string InClearText;
        public string CryptedText;
        public void Encrypt() { }
        public void Decrypt() { }
    }
}
