/*
 * Checks Encryptor round trips for each EncryptionAlgorithm, and checks that instances built from
 * a password or from bytes agree, as do the stream and byte methods. It also checks that a wrong
 * password or an empty IV fails, and that the hash and Crypto outputs repeat yet change with the
 * input.
 */
using System;
using System.Text;
using System.Threading.Tasks;
using sydevik.bCrypto;
using Xunit;

public class CryptoTests
{
	[Theory]
	[InlineData(EncryptionAlgorithm.DES)]
	[InlineData(EncryptionAlgorithm.TripleDES)]
	[InlineData(EncryptionAlgorithm.RC2)]
	[InlineData(EncryptionAlgorithm.Rijndael)]
	public void PasswordEncryptionDecryptsBack(EncryptionAlgorithm algorithm)
	{
		string cipher = new Encryptor(algorithm, "secret", "vector").encrypt("memory cards");
		Assert.NotEqual("memory cards", cipher);
		Assert.Equal("memory cards", new Encryptor(algorithm, "secret", "vector").decrypt(cipher));
	}

	[Fact]
	public void ByteKeyAndStreamVariantsDecryptBack()
	{
		Encryptor byPassword = new Encryptor(EncryptionAlgorithm.TripleDES, "secret", "vector");
		Encryptor byKey = new Encryptor(EncryptionAlgorithm.TripleDES, byPassword.Key, byPassword.IV);
		byte[] data = Encoding.UTF8.GetBytes("pair of cards");
		byte[] cipher = byKey._encryptUsingStream(data);
		// A byte-built Encryptor given the password instance's Key and IV must produce the same
		// cipher bytes, so either path can decrypt the other's output.
		Assert.Equal(byPassword.encrypt(data), cipher);
		Assert.Equal(data, byPassword._decryptUsingStream(cipher));
	}

	[Fact]
	public void AnotherPasswordDoesNotDecrypt()
	{
		string cipher = Encryptor.encrypt("memory cards", "secret", "vector");
		Assert.Equal("memory cards", Encryptor.decrypt(cipher, "secret", "vector"));
		string wrong;
		// A wrong password may throw on padding or yield other text; both pass, since null never
		// equals the plain text.
		try
		{
			wrong = Encryptor.decrypt(cipher, "other", "vector");
		}
		catch (System.Security.Cryptography.CryptographicException)
		{
			wrong = null;
		}
		Assert.NotEqual("memory cards", wrong);

		// Runs on another task with a five-second wait, so a call that hangs fails the test
		// instead of blocking it.
		Task<Exception> emptyIV = Task.Run(() => Record.Exception(() => Encryptor.encrypt("memory cards", "secret", "")));
		Assert.True(emptyIV.Wait(5000));
		Assert.IsType<ArgumentException>(emptyIV.Result);
	}

	[Fact]
	public void HashSignatureIsTheBase64Md5OfTheText()
	{
		Assert.Equal("1B2M2Y8AsgTpgAmY7PhCfg==", Encryptor.hashSignature(""));
		Assert.Equal(Encryptor.hashSignature("Player 1"), Encryptor.hashSignature("Player 1"));
		Assert.NotEqual(Encryptor.hashSignature("Player 1"), Encryptor.hashSignature("Player 2"));
	}

	[Fact]
	public void CryptoIsDeterministicAndDependsOnInput()
	{
		Crypto crypto = new Crypto();
		Assert.Equal(Crypto.encrypt("abc"), Crypto.encrypt("abc"));
		Assert.NotEqual(Crypto.encrypt("abc"), Crypto.encrypt("abd"));
		// Two strings that differ only in a non-ASCII letter must still encrypt differently.
		Assert.NotEqual(Crypto.encrypt("za\u017C"), Crypto.encrypt("za\u017A"));
		Assert.Equal(crypto.digitalSignature("abc"), crypto.digitalSignature("abc"));
		Assert.NotEqual(crypto.digitalSignature("abc"), crypto.digitalSignature("abd"));
	}
}
