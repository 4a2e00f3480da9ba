using System.Security.Cryptography;

namespace sydevik.bCrypto
{
	public class Crypto
	{
		// key placeholder (32 bytes)
		private static byte[] myKey = new byte[32];
		// IV placeholder (16 bytes)
		private static byte[] myIV = new byte[16];

		public Crypto()
		{
		}

		public static string encrypt(string msg)
		{
			byte[] msgBuffer = string2bytes(msg);//kovertuje string do byte
			RijndaelManaged aesAlg = new RijndaelManaged();
			ICryptoTransform encryptor = aesAlg.CreateEncryptor(myKey, myIV);
			return bytes2String(getOutput(encryptor, msgBuffer));

		}

		private static byte[] getOutput(ICryptoTransform transform, byte[] InputBuffer)
		{
			return transform.TransformFinalBlock(InputBuffer, 0, InputBuffer.Length);

		}

		///<summary>
		///convert a string to byte array
		///</summary>
		///<param name="newMessage">any string value</param>
		///<returns>byte array</returns>
		///<remarks> This method will help to convert the message text to a byte array
		///</remarks>
		public static byte[] string2bytes(string newMessage)
		{
			// UTF-8 keeps every character, where one byte a character overflows past code 255
			return System.Text.Encoding.UTF8.GetBytes(newMessage);
		}

		public static string bytes2String(byte[] bytesToWrite)
		{
			string returnString = "";
			for (int i = 0; i <= bytesToWrite.Length - 1; i++)
			{
				returnString = returnString + bytesToWrite[i].ToString();
			}
			return returnString;
		}


		public string digitalSignature(string data)
		{
			MD5CryptoServiceProvider md5Hasher = new MD5CryptoServiceProvider();
			return bytes2String(md5Hasher.ComputeHash(string2bytes(data)));
		}

	}
}
