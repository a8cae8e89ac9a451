/*
 * xUnit tests of the dalnoVio file and RSA helpers, each working in its own temporary folder that
 * Dispose deletes with its contents. Error paths of the helpers open a MessageBox instead of
 * throwing, so a WinForms timer closes the first open form every 100 ms and records its caption.
 * Success tests assert that the caption stayed null, and error tests compare it.
 */
using System;
using System.IO;
using System.Windows.Forms;
using dalnoVio;
using Xunit;

public class DalnoVioTests : IDisposable
{
	private readonly string dir = Path.Combine(Path.GetTempPath(), "dalnoVio-" + Guid.NewGuid().ToString("N"));

	private readonly Timer boxCloser = new Timer { Interval = 100 };
	private string shownCaption;

	// A MessageBox blocks until it is closed: this closes any that a test opens and keeps its caption.
	public DalnoVioTests()
	{
		Directory.CreateDirectory(dir);
		boxCloser.Tick += delegate
		{
			// With no form open the caption is left unchanged, so a test that opened no box still
			// sees null.
			if (Application.OpenForms.Count == 0)
				return;
			shownCaption = Application.OpenForms[0].Text;
			Application.OpenForms[0].Close();
		};
		boxCloser.Start();
	}

	public void Dispose()
	{
		boxCloser.Dispose();
		Directory.Delete(dir, true);
	}

	[Fact]
	public void EncryptedFileDecryptsToTheOriginal()
	{
		string plain = Path.Combine(dir, "plain.txt"), crypt = Path.Combine(dir, "plain.enc"), back = Path.Combine(dir, "back.txt");
		File.WriteAllText(plain, "Scenery settings, 2008 — über alles");
		CryptFileRM crypter = new CryptFileRM();

		crypter.EncryptFile(plain, crypt);
		crypter.DecryptFile(crypt, back);

		Assert.Null(shownCaption);
		Assert.NotEqual(File.ReadAllBytes(plain), File.ReadAllBytes(crypt));
		Assert.Equal(File.ReadAllBytes(plain), File.ReadAllBytes(back));
	}

	[Fact]
	public void EncryptingAMissingFileShowsTheErrorMessage()
	{
		new CryptFileRM().EncryptFile(Path.Combine(dir, "missing.txt"), Path.Combine(dir, "out.enc"));

		// A missing input file shows a box captioned Fehler, and EncryptFile returns without
		// throwing.
		Assert.Equal("Fehler", shownCaption);
	}

	[Fact]
	public void NewKeyPairIsKeptAndWrittenToRSAKeyDat()
	{
		MRSAKeys keys = new MRSAKeys();

		keys.CreateNewRSAKeyPaar();

		Assert.Contains("<Modulus>", keys.PublicKey);
		Assert.Contains("<D>", keys.PrivateKey);
		// The key pair goes to RSAKey.dat in the current directory, not the temporary folder, as
		// the public key and then the private key joined by one newline.
		string written = File.ReadAllText(Path.Combine(Directory.GetCurrentDirectory(), "RSAKey.dat"));
		Assert.Equal(keys.PublicKey + "\n" + keys.PrivateKey, written);
	}

	[Fact]
	public void StringsOfOneAndSeveralBlocksRoundTripThroughAnRSAFile()
	{
		string file = Path.Combine(dir, "secret.dat");
		string text = "A string of more than one 245-byte block of a 2048-bit RSA key: Flugplätze, Jahreszeiten, MipMaps, AESLite, AI-Traffic, Saisons.";
		MCryptRSA rsa = new MCryptRSA();
		rsa.m_rsaKeys.CreateNewRSAKeyPaar();

		Assert.True(rsa.StringToEncryptFile(text, file));

		// The test expects the 128-character text to need more than one 245-byte input block, so
		// the file holds two 256-byte blocks, the ciphertext size of a 2048-bit key.
		Assert.Equal(2 * 256, new FileInfo(file).Length);
		Assert.Equal(text, rsa.EncryptFileToString(file));

		// Overwriting with a one-block string and reading "short" back shows that no second block
		// of the old file is left over.
		Assert.True(rsa.StringToEncryptFile("short", file));
		Assert.Equal("short", rsa.EncryptFileToString(file));
	}

	[Fact]
	public void RSAErrorPathsGiveFalseAndEmpty()
	{
		MCryptRSA rsa = new MCryptRSA();
		rsa.m_rsaKeys.CreateNewRSAKeyPaar();

		// An empty string returns false and leaves no file behind, and a missing file reads back
		// as an empty string.
		Assert.False(rsa.StringToEncryptFile("", Path.Combine(dir, "empty.dat")));
		Assert.False(File.Exists(Path.Combine(dir, "empty.dat")));
		Assert.Equal("", rsa.EncryptFileToString(Path.Combine(dir, "missing.dat")));
	}

	[Fact]
	public void StringIsWrittenToAClearFile()
	{
		string file = Path.Combine(dir, "clear.txt");

		Assert.True(new MCryptRSA().StringToFile("Season=4", file));

		Assert.Equal("Season=4" + Environment.NewLine, File.ReadAllText(file));
	}
}
