/*
 * Contract for turning a string into an encrypted string form.
 */
namespace BELVOVIA.Luft.Documentation.CryptoPublic
{
    public interface ICrypto
    {
        string Encrypt(string data);
    }
}
