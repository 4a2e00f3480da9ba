using System;
using System.Text;
using System.Security.Cryptography;
using System.IO;

namespace sydevik.bCrypto
{
	public class Encryptor
	{

		private EncryptionAlgorithm m_algorithmID;
		private int m_minKeySize;
		private byte[] m_initVec;
		private byte[] m_encKey;

		protected ICryptoTransform m_transformEnc;
		protected ICryptoTransform m_transformDec;

		//**********************************************************************
		// Constructor, which accepts encryption algorithm's ID, as well as
		// encryption key and initialization vectors.
		//**********************************************************************
		public Encryptor(EncryptionAlgorithm _algId, byte[] _key, byte[] _initVec)
		{
			m_minKeySize = -1;

			// Store encryption algorithm ID.
			m_algorithmID = _algId;

			// Store encryption key and initialization vector.
			m_encKey = _key;
			m_initVec = _initVec;

			// Create encryptor and decryptor for the specified encryption
			// algorithm.
			m_transformEnc = getEncryptorServiceProvider(m_algorithmID, _key, _initVec);
			m_transformDec = GetDecryptorServiceProvider(m_algorithmID, _key, _initVec);
		}


		//**********************************************************************
		// Constructor, which accepts encryption algorithm's ID and password 
		// string (no need for Key and IV).
		//**********************************************************************
		public Encryptor(EncryptionAlgorithm _algId, string _key, string _initVec)
		{
			m_minKeySize = -1;
			m_algorithmID = _algId;
			int blockSize = 0;
			int keySize = 0;
			PasswordDeriveBytes secretKey = new PasswordDeriveBytes(_key, Encoding.ASCII.GetBytes("SALT_PLACEHOLDER"));
			minKeyAndBlockSize(_algId, ref keySize, ref blockSize);
			m_encKey = secretKey.GetBytes(keySize / 8);
			// the IV string is repeated up to the block size, which an empty one never reaches
			if (_initVec.Length == 0)
			{
				throw new ArgumentException("The initialization vector is empty.", "_initVec");
			}
			while (_initVec.Length < (blockSize / 8))
			{
				_initVec = _initVec + _initVec;
			}
			_initVec = _initVec.Substring(0, (blockSize / 8));
			m_initVec = Encoding.ASCII.GetBytes(_initVec);
			m_transformEnc = getEncryptorServiceProvider(m_algorithmID, m_encKey, m_initVec);
			m_transformDec = GetDecryptorServiceProvider(m_algorithmID, m_encKey, m_initVec);
		}

		//**********************************************************************
		// This method determines minimum allowed encryption key size and block
		// size for the specified encryption algorithm.
		//**********************************************************************
		public static void minKeyAndBlockSize(EncryptionAlgorithm _algId, ref int _keySize, ref int _blockSize)
		{
			SymmetricAlgorithm encryptionAlgorithm = SymmetricAlgorithm.Create(_algId.ToString());
			_keySize = encryptionAlgorithm.LegalKeySizes[0].MinSize;
			_blockSize = encryptionAlgorithm.LegalBlockSizes[0].MinSize;
		}

		//**********************************************************************
		// This method determines what type of encryptor to return, depending
		// on the specified algorithm ID.
		//**********************************************************************
		protected static ICryptoTransform getEncryptorServiceProvider(EncryptionAlgorithm _algId, byte[] _encKey, byte[] _initVec)
		{
			// Based on the passed encryption algorithm ID, create an instance
			// of a specific encryption algorithm's object needed to create an
			// encryption interface.
			switch (_algId)
			{
				case EncryptionAlgorithm.DES:
					DESCryptoServiceProvider algEnc_DES = new DESCryptoServiceProvider();
					algEnc_DES.Mode = CipherMode.CBC;
					return algEnc_DES.CreateEncryptor(_encKey, _initVec);
				case EncryptionAlgorithm.TripleDES:
					TripleDESCryptoServiceProvider algEnc_TripleDES = new TripleDESCryptoServiceProvider();
					algEnc_TripleDES.Mode = CipherMode.CBC;
					return algEnc_TripleDES.CreateEncryptor(_encKey, _initVec);
				case EncryptionAlgorithm.RC2:
					RC2CryptoServiceProvider algEnc_RC2 = new RC2CryptoServiceProvider();
					algEnc_RC2.Mode = CipherMode.CBC;
					return algEnc_RC2.CreateEncryptor(_encKey, _initVec);
				case EncryptionAlgorithm.Rijndael:
					RijndaelManaged algEnc_Rijndael = new RijndaelManaged();
					algEnc_Rijndael.Mode = CipherMode.CBC;
					return algEnc_Rijndael.CreateEncryptor(_encKey, _initVec);
				default:
					throw new System.Security.Cryptography.CryptographicException("Algorithm ID '" + _algId.ToString() + "' not supported.");
			}
		}

		//**********************************************************************
		// This method determines what type of decryptor to return, depending
		// on the specified algorithm ID.
		//**********************************************************************
		protected static ICryptoTransform GetDecryptorServiceProvider(EncryptionAlgorithm _algId, byte[] _encKey, byte[] _initVec)
		{
			// Based on the passed encryption algorithm ID, create an instance
			// of a specific encryption algorithm's object needed to create a
			// decryption interface.
			switch (_algId)
			{
				case EncryptionAlgorithm.DES:
					DESCryptoServiceProvider algDec_DES = new DESCryptoServiceProvider();
					algDec_DES.Mode = CipherMode.CBC;
					return algDec_DES.CreateDecryptor(_encKey, _initVec);
				case EncryptionAlgorithm.TripleDES:
					TripleDESCryptoServiceProvider algDec_TripleDES = new TripleDESCryptoServiceProvider();
					algDec_TripleDES.Mode = CipherMode.CBC;
					return algDec_TripleDES.CreateDecryptor(_encKey, _initVec);
				case EncryptionAlgorithm.RC2:
					RC2CryptoServiceProvider algDec_RC2 = new RC2CryptoServiceProvider();
					algDec_RC2.Mode = CipherMode.CBC;
					return algDec_RC2.CreateDecryptor(_encKey, _initVec);
				case EncryptionAlgorithm.Rijndael:
					RijndaelManaged algDec_Rijndael = new RijndaelManaged();
					algDec_Rijndael.Mode = CipherMode.CBC;
					return algDec_Rijndael.CreateDecryptor(_encKey, _initVec);
				default:
					throw new System.Security.Cryptography.CryptographicException("Algorithm ID '" + _algId.ToString() + "' not supported.");
			}
		}

		public byte[] IV
		{
			get
			{
				return m_initVec;
			}
		}

		public byte[] Key
		{
			get
			{
				return m_encKey;
			}
		}


		//----------------------------------------------------------------------
		// Encryption methods.
		//----------------------------------------------------------------------

		//**********************************************************************
		// Shorty for encrypt text 
		//**********************************************************************
		public static string encrypt(string _data, string _passWord, string _IV)
		{
			Encryptor encryptor = new Encryptor(EncryptionAlgorithm.DES, _passWord, _IV);
			return encryptor.encrypt(_data);
		}

		//**********************************************************************
		// This method takes as input a string, which encrypt and return as a
		// Base-64 encrypted string.
		//**********************************************************************
		public string encrypt(string _data)
		{
			return Convert.ToBase64String(this.encrypt(new UTF8Encoding().GetBytes(_data)));
		}

		//**********************************************************************
		// Public method, which encrypts the passed string using the initialized
		// encryption algorithm.
		//**********************************************************************
		public byte[] encrypt(byte[] _bytesData)
		{
			return m_transformEnc.TransformFinalBlock(_bytesData, 0, _bytesData.Length);
		}

		//**********************************************************************
		// Public method, which encrypts the passed array of bytes using the
		// initialized encryption algorithm and CryptoStream object.
		//**********************************************************************
		public byte[] _encryptUsingStream(byte[] _bytesData)
		{
			CryptoStream encStream;
			MemoryStream memStream = new MemoryStream();
			encStream = new CryptoStream(memStream, m_transformEnc, CryptoStreamMode.Write);
			try
			{
				encStream.Write(_bytesData, 0, _bytesData.Length);
			}
			catch (Exception exc)
			{
				throw new Exception("Error while writing encrypted data to the stream: \\n" + exc.Message);
			}
			encStream.FlushFinalBlock();
			encStream.Close();
			return memStream.ToArray();
		}



		//----------------------------------------------------------------------
		// Decryption methods.
		//----------------------------------------------------------------------

		//**********************************************************************
		// Shorty for decrypt text
		//**********************************************************************
		public static string decrypt(string _data, string _passWord, string _IV)
		{
			Encryptor encryptor = new Encryptor(EncryptionAlgorithm.DES, _passWord, _IV);
			return encryptor.decrypt(_data);
		}

		//**********************************************************************
		// This method takes as an input a Base-64 encrypted string, which
		// it decrypts and returns as a regular string.
		//**********************************************************************
		public string decrypt(string _data)
		{
			return new UTF8Encoding().GetString(this.decrypt(System.Convert.FromBase64String(_data)));
		}

		//**********************************************************************
		// Public method, which decrypts the passed string using the initialized
		// encryption algorithm.
		//**********************************************************************
		public byte[] decrypt(byte[] _bytesData)
		{
			return m_transformDec.TransformFinalBlock(_bytesData, 0, _bytesData.Length);
		}

		//**********************************************************************
		// Public method, which decrypts the passed array of bytes using the
		// initialized encryption algorithm and CryptoStream object.
		//**********************************************************************
		public byte[] _decryptUsingStream(byte[] _bytesData)
		{
			CryptoStream decStream;
			MemoryStream memStream = new MemoryStream();
			decStream = new CryptoStream(memStream, m_transformDec, CryptoStreamMode.Write);
			try
			{
				decStream.Write(_bytesData, 0, _bytesData.Length);
			}
			catch (Exception exc)
			{
				throw new Exception("Error while writing encrypted data to the stream: \\n" + exc.Message);
			}
			decStream.FlushFinalBlock();
			decStream.Close();
			return memStream.ToArray();
		}

		//**********************************************************************
		// This method takes as input a string, which hash and return as a
		// MD5Hash encrypted string.
		//**********************************************************************
		public static string hashSignature(string data)
		{
			MD5CryptoServiceProvider md5Hasher = new MD5CryptoServiceProvider();
			return System.Convert.ToBase64String(md5Hasher.ComputeHash(UTF8Encoding.UTF8.GetBytes(data)));
		}

	}
}
