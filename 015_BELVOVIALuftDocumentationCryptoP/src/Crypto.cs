/*
 * Encrypts a string with a fixed RSA public key and returns the ciphertext bytes as
 * comma-separated decimal numbers.
 */
using System.Linq;
using System.Text;

namespace BELVOVIA.Luft.Documentation.CryptoPublic
{
    public class Crypto : ICrypto
    {
        /// <summary>
        /// XML key holding only modulus and exponent, so no private key is loaded.
        /// </summary>
        const string PublicKey = "<RSAKeyValue><Modulus>0c0VN204dKascOcosfPs37OBkgobBeIl7pNBZ81mGzSqUY1i1WDCtcms7TwnJtdkk9rLLoeDrR9ydqKV7hLpiaicELVonEVRpk6RPETztYy0edoTw0U8L8yAa1PChlu/CeFNNSPfJmHbYvUA2YJVJ8yMz6GoNsbPk+gKg1fiv50=</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>";
        #region ICrypto Members

        public string Encrypt(string data)
        {
            System.Security.Cryptography.RSACryptoServiceProvider rcsp = new System.Security.Cryptography.RSACryptoServiceProvider();
            rcsp.FromXmlString(PublicKey);
            // UnicodeEncoding yields UTF-16 little-endian bytes.
            var dataToEncrypt = new UnicodeEncoding().GetBytes(data);
            // false selects PKCS#1 v1.5 padding instead of OAEP.
            var arr = rcsp.Encrypt(dataToEncrypt, false).ToArray();
            int x = arr.Length;
            int y = 0;
            StringBuilder sb = new StringBuilder();
            
            foreach (var i in arr)
            {
                y++;
                sb.Append(i);
                // The count check skips a comma after the last byte, so bytes 12 and 200 give
                // "12,200".
                if (y < x)
                    sb.Append(",");
            }
            return sb.ToString();
        }

        #endregion

    }
}
