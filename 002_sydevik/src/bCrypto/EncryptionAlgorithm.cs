namespace sydevik.bCrypto
{
	// The names are those that SymmetricAlgorithm.Create takes (see Encryptor.minKeyAndBlockSize).
	public enum EncryptionAlgorithm
	{
		DES,
		TripleDES,
		RC2,
		Rijndael
	}
}
