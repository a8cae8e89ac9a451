/*
 * Both halves write a file and read it back through the same object, so the read uses what the
 * write set up. The RSA key pair is created first, before the string is encrypted to a .rsa file
 * beside the input and decrypted again.
 */
using System;
using System.IO;
using dalnoVio;

// Encrypts the file named on the command line, decrypts it to another, and round-trips a string through RSA.
class Program
{
	static void Main(string[] args)
	{
		// For notes.txt the outputs are notes.txt.enc and notes.txt.dec; with no argument, args[0]
		// throws.
		string plain = args[0], crypt = plain + ".enc", back = plain + ".dec";
		CryptFileRM crypter = new CryptFileRM();
		crypter.EncryptFile(plain, crypt);
		Console.WriteLine("encrypted " + plain + " to " + crypt);
		crypter.DecryptFile(crypt, back);
		bool same = File.ReadAllText(back) == File.ReadAllText(plain);
		Console.WriteLine("decrypted " + crypt + " to " + back + ", equal to the original: " + same);

		string text = args.Length > 1 ? args[1] : "A string for RSA, longer than one 245-byte block of a 2048-bit key: in UTF-16 each of its characters takes two bytes of the block.";
		MCryptRSA rsa = new MCryptRSA();
		rsa.m_rsaKeys.CreateNewRSAKeyPaar();
		rsa.StringToEncryptFile(text, plain + ".rsa");
		string read = rsa.EncryptFileToString(plain + ".rsa");
		Console.WriteLine("RSA string read back from " + plain + ".rsa: " + read);
		Console.WriteLine("equal to the input: " + (read == text));
	}
}
