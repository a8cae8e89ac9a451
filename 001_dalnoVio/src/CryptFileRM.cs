/*
 * Encrypts and decrypts whole files with Rijndael. A fixed password is turned into key bytes by
 * UTF-16 encoding, and those same bytes serve as both key and IV, so both methods must derive them
 * the same way. EncryptFile streams the input byte by byte through an encrypting CryptoStream into
 * the output file, and DecryptFile reverses this.
 */
using System.Text;
using System.Security.Cryptography;
using System.IO;
using System.Windows.Forms;

namespace dalnoVio
{
	public class CryptFileRM
	{
		public void EncryptFile(string inFile, string outFile)
		{
			FileStream fsCrypt = null;
			try
			{
			string password=@"myPassWd";
			UnicodeEncoding UE = new UnicodeEncoding();
			byte[] key=  UE.GetBytes(password);
			fsCrypt = new FileStream(outFile,FileMode.Create); 		

			RijndaelManaged RMCrypto = new RijndaelManaged();

			CryptoStream cs = new CryptoStream(fsCrypt, RMCrypto.CreateEncryptor(key, key), CryptoStreamMode.Write);
      
			FileStream fsIn = new FileStream(inFile,FileMode.Open);

			int data;
			while ((data = fsIn.ReadByte()) != -1)
				cs.WriteByte((byte) data);
     
			fsIn.Close();
			// Closing the CryptoStream writes the final padded block, so it has to happen before
			// the output file is closed.
			cs.Close();
			fsCrypt.Close();
			}
			catch
			{
				if(fsCrypt != null)
					fsCrypt.Close();
				MessageBox.Show("An error occurred while encrypting!", "Fehler");
			} 
		}

		public void DecryptFile(string inFile, string outFile)
		{


			string password = @"myPassWd"; 
			UnicodeEncoding UE = new UnicodeEncoding();
			byte[] key =  UE.GetBytes(password);
			FileStream fsCrypt = new FileStream(inFile,FileMode.Open);
			RijndaelManaged RMCrypto = new RijndaelManaged(); 
			CryptoStream cs = new CryptoStream(fsCrypt,RMCrypto.CreateDecryptor(key,key),CryptoStreamMode.Read); 
			FileStream fsOut = new FileStream(outFile,FileMode.Create); 
			int data;
			try
			{
				while((data=cs.ReadByte())!=-1) 
					fsOut.WriteByte((byte)data); 
				cs.Close(); 
			}
			finally
			{
				fsOut.Close(); 
				fsCrypt.Close();
			}
		}
	}
}
