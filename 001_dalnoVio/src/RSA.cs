/*
 * Encrypts strings with RSA, stores them in files, and reads such files back into strings. Text
 * becomes UTF-16 bytes, which are split into chunks small enough for one PKCS#1 v1.5 encryption
 * each, and the fixed-size ciphertext blocks are concatenated; decryption walks the same block
 * layout in reverse. The XML key strings in MRSAKeys start empty and are set only by
 * CreateNewRSAKeyPaar, so that call must come before any encryption or decryption.
 */
using System;
using System.Text;
using System.Security.Cryptography;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Diagnostics;

namespace dalnoVio
{
	/// <summary>
	/// nativ, string etc
	/// </summary>
	public class MCryptRSA
	{
		/// <summary>
		/// Wrapperklasse für Key
		/// </summary>
		public MRSAKeys	m_rsaKeys;

		public MCryptRSA()
		{
			Init();
		}
	
		public void	Init()
		{
			m_rsaKeys	= new MRSAKeys();

		}

		/// <summary>
		/// Writes the ciphertext of strString to strFileName, replacing any existing file, and
		/// returns false for a null string; only ArgumentNullException is caught, so I/O errors
		/// propagate.
		/// </summary>
		public bool	StringToEncryptFile(string strString, string strFileName)
		{
			bool bRetVal	= false;
			try
			{
				byte[] output	= EncryptString(strString);
				if(output != null)
				{	
					FileStream fileClear	= new FileStream(strFileName, FileMode.Create,
						FileAccess.Write, FileShare.Write);
					int count	= output.Length;
					fileClear.Write(output, 0, count);
					fileClear.Close();
					bRetVal	= true;
				}
			}
			catch(ArgumentNullException)
			{
				bRetVal	= false;
			}
			return bRetVal;
		}

		/// <summary>
		/// Reads the whole file into memory and decrypts it to a string; a missing file yields an
		/// empty string.
		/// </summary>
		public string EncryptFileToString(string	strFileName)
		{
			string strReturn = "";

			try
			{				
				if(!File.Exists(strFileName))
				{
					return "";
				}
				FileStream fileStream = new FileStream(strFileName, FileMode.Open,
					FileAccess.Read, FileShare.Read);
				int cBytes = (int)fileStream.Length;
				byte[] buffer	= new Byte[cBytes];
				fileStream.Read(buffer,0,cBytes);
				fileStream.Close();

				// Decrypt Buffer
				strReturn = DecryptBuffer(buffer);
			}
			catch(ArgumentNullException)
			{
			}
			return strReturn;
		}

		public bool	StringToFile(string text, string strClearFile)
		{
			bool bRetVal	= false;
			try
			{
				StreamWriter sw;
				sw	= new StreamWriter(strClearFile);
				sw.WriteLine(text);
				sw.Close();	
				bRetVal	= true;
			}
			catch(ArgumentNullException)
			{
				bRetVal	= false;
			}
			return bRetVal;
		}


		public byte[]	EncryptString(string strString)
		{
			if(strString == null)
				return null;
			
			UnicodeEncoding uniconv		= new UnicodeEncoding();
			
			// In's Array
			char[] carr	= strString.ToCharArray();

			byte[] buffer	= uniconv.GetBytes(carr);

			byte[] newbuffer	= RSAEncrypt(buffer);

			return newbuffer;
		}
		
		public string DecryptBuffer(byte[] buffer)
		{
			UnicodeEncoding uniconv		= new UnicodeEncoding();

			byte[] bufferString;
					
			string strRet				= "";
			bufferString				= RSADecrypt(buffer);
			if(bufferString != null)
			{
				char[] chArray		= uniconv.GetChars(bufferString);
				strRet				= new string(chArray);
				// Trailing NUL characters are trimmed because RSADecrypt returns a buffer sized to
				// whole ciphertext blocks, whose unused tail stays zero.
				strRet				= strRet.TrimEnd(new char[]{'\0'});
			}
			return strRet;
		}

		/// <summary>
		/// Gibt die RSA Key-Länge zurück
		/// </summary>
		private int	getRSAKeyLen(RSACryptoServiceProvider  rsa, bool includePrivateParameters)
		{
			// The modulus length in bytes is the RSA block size, for example 256 for the 2048-bit
			// keys set in MRSAKeys; 0 means no usable key.
			if(rsa != null)
			{
				RSAParameters rp	= rsa.ExportParameters(includePrivateParameters);
				if(rp.Modulus != null)
				{
					return rp.Modulus.Length;
				}
				else
				{
					return 0;
				}
			}
			return 0;
		}



		public byte[] RSAEncrypt(byte[] rgb)
		{
			if(rgb == null)
				return null;
			try
			{
				byte[]	output;
				using(RSACryptoServiceProvider rsa	= new RSACryptoServiceProvider(m_rsaKeys.KeyLen))
				{
					rsa.FromXmlString(m_rsaKeys.PublicKey);

					// Block size	
					// Schlüssel-Länge ermitteln dadurch Max. Länge anhand des
					// Schlüssel bekannt ist			
					int keyLenInBytes		= getRSAKeyLen(rsa, false); 
					Debug.Assert(keyLenInBytes >= 11);
					if(keyLenInBytes < 11)
						return null;

					// The 11 bytes subtracted are the minimum PKCS#1 v1.5 padding overhead, so
					// each plaintext chunk is at most blockSize bytes and every chunk encrypts to
					// exactly keyLenInBytes bytes.
					int blockSize			= keyLenInBytes-11;
					int srcLen				= rgb.Length;
					Debug.Assert(srcLen >= 1);
					if(srcLen < 1)
						return null;

					byte[] subrgb;
					int chunkLen			= blockSize;
					// Example with a 256-byte modulus: 600 input bytes give blockSize 245, two
					// full blocks (512 output bytes), and a 110-byte remainder that adds another
					// 256. So outLen is 768, and the loop encrypts chunks of 245, 245 and 110.
					int outLen				= (srcLen/blockSize)*keyLenInBytes;
					int remainderLen		= srcLen % blockSize;
					if(remainderLen > 0)
						outLen += keyLenInBytes;

					output					= new byte[outLen];
					int srcOffset			= 0;
					int destOffset			= 0;
					int leftLen				= srcLen;
					do
					{				
						if(leftLen < blockSize)
						{
							chunkLen		= leftLen; 
						}
						subrgb				= new byte[chunkLen];
						Buffer.BlockCopy(rgb,srcOffset,subrgb,0,chunkLen);
						srcOffset			+= chunkLen;
						leftLen				-= chunkLen;

						byte[] enc			= rsa.Encrypt(subrgb, false);					
						Debug.Assert(destOffset + chunkLen <= output.Length);
						if(destOffset + chunkLen > output.Length)
							return null;

						Buffer.BlockCopy(enc,0,output,destOffset, enc.Length);
						// Advances by a full key length, not by chunkLen, because each ciphertext
						// block is keyLenInBytes long.
						destOffset			+= keyLenInBytes;
					}
					while(leftLen > 0);
				}
				return output;
			}
			catch(CryptographicException ce)
			{
				MessageBox.Show("RSA Fehler:\n" + ce.Message, "Fehler");
				return null;
			}
		}

		public byte[] RSADecrypt(byte[] rgb)
		{
			try
			{
				byte[]	output;
				using(RSACryptoServiceProvider rsa	= new RSACryptoServiceProvider(m_rsaKeys.KeyLen))
				{
					rsa.FromXmlString(m_rsaKeys.PrivateKey);
				
					int keyLenInBytes		= getRSAKeyLen(rsa, false); 
					Debug.Assert(keyLenInBytes >= 11);
					if(keyLenInBytes < 11)
						return null;

					int blockSize			= keyLenInBytes-11;
					int srcLen				= rgb.Length;
					Debug.Assert(srcLen >= 11);
					if(srcLen < 11)
						return null;

					byte[] subrgb;
					int chunkLen			= keyLenInBytes;
					// Reserves keyLenInBytes per ciphertext block, although each block decrypts to
					// at most blockSize bytes. For example, 768 input bytes give three 256-byte
					// chunks, written at offsets 0, 245 and 490, which leaves the tail zero for
					// DecryptBuffer to trim.
					int outLen				= srcLen/keyLenInBytes*keyLenInBytes;
					int remainderLen		= srcLen % keyLenInBytes;
					if(remainderLen > 0)
					{
						outLen				+= keyLenInBytes;
					}
					output					= new byte[outLen];
					int srcOffset			= 0;
					int destOffset			= 0;
					int leftLen				= srcLen;
					do
					{				
						if(leftLen < keyLenInBytes)
						{
							chunkLen		= leftLen; 
						}
						subrgb				= new byte[chunkLen];
						Buffer.BlockCopy(rgb,srcOffset,subrgb,0,chunkLen);
						srcOffset			+= chunkLen;
						leftLen				-= chunkLen;

						byte[] dec			= rsa.Decrypt(subrgb, false);					
						Debug.Assert(destOffset + keyLenInBytes <= output.Length);
						if(destOffset + keyLenInBytes > output.Length)
							return null;

						Buffer.BlockCopy(dec,0,output,destOffset, dec.Length);
						// Packing decrypted blocks at blockSize intervals restores the original
						// byte layout, because every full plaintext chunk was exactly blockSize
						// long.
						destOffset			+= blockSize;
					}
					while(leftLen > 0);
				}
				return output;
			}
			catch(CryptographicException ce)
			{
				MessageBox.Show("RSA Fehler:\n" + ce.Message, "Fehler");
				return null;
			}
		}

	}

	/// <summary>
	/// Holds the XML-serialized key pair and the key size used by MCryptRSA; outside code can only
	/// read them, and they change only through CreateNewRSAKeyPaar.
	/// </summary>
	public class MRSAKeys
	{
		private string	m_pubKey;
		private string	m_privKey;
		private int		m_keyLen;
		
		public int KeyLen
		{
			get
			{
				return m_keyLen;
			}
		}
		public string PublicKey
		{
			get
			{
				return m_pubKey;
			}
		}

		public string PrivateKey
		{
			get
			{
				return m_privKey;
			}
		}
		public MRSAKeys()
		{
			Init();
		}

		private void Init()
		{
			// Bit size passed to RSACryptoServiceProvider; 2048 bits gives 256-byte blocks in
			// MCryptRSA.
			m_keyLen	= 2048;
			m_pubKey	= "";
			m_privKey	= "";
		}

		/// <summary>
		/// Diese Funktion erzeugt RSA-Schlüsselpaare
		/// </summary>
		public void	CreateNewRSAKeyPaar()
		{
			using(RSACryptoServiceProvider rsa	= new RSACryptoServiceProvider(m_keyLen))
			{
				string pubKey, privKey;
				pubKey	= rsa.ToXmlString(false);
				privKey = rsa.ToXmlString(true);

				// Write Test
				string writePath	= Directory.GetCurrentDirectory() + "\\RSAKey.dat";

				StreamWriter sw;
				sw	= new StreamWriter(writePath);
				// Stores the public XML, a newline, then the private XML in RSAKey.dat in the
				// current directory, overwriting any existing file; nothing in these classes reads
				// that file back.
				sw.Write(pubKey + "\n" + privKey);
				sw.Close();
				m_pubKey	= pubKey;
				m_privKey	= privKey;

			}
		}
	
	}
}
