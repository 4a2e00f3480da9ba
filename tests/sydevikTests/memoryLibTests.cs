/*
 * Covers memoryLib decks and cards, plus sound playback. It checks a BinaryFormatter round trip of
 * a mixed deck, ID-based card equality, loading a picture file into a dataEntry, and PlaySound
 * returning in both modes for a missing file and for an existing one.
 */
using System.Collections;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.Serialization.Formatters.Binary;
using sydevik.bSound;
using sydevik.memoryLib;
using Xunit;

public class memoryLibTests
{
	[Fact]
	public void ADeckSurvivesTheBinaryFormatterRoundTrip()
	{
		cardDataCollection deck = new cardDataCollection();
		deck.name = "animals";
		deck.description = "two pairs";
		// Two pairs in the form the game builder saves them: equal IDs mark partners, giving one
		// text pair and one picture pair.
		deck.items = new ArrayList { new cardDataString(0, "cat"), new cardDataPicture(1, new Bitmap(3, 2)), new cardDataString(0, "cat"), new cardDataPicture(1, new Bitmap(3, 2)) };
		MemoryStream stream = new MemoryStream();
		new BinaryFormatter().Serialize(stream, deck);
		stream.Position = 0;
		cardDataCollection read = (cardDataCollection)new BinaryFormatter().Deserialize(stream);

		Assert.Equal("animals", read.name);
		Assert.Equal("two pairs", read.description);
		Assert.Equal(4, read.items.Count);
		cardDataString text = (cardDataString)read.items[2];
		Assert.Equal(0, text.ID);
		Assert.Equal(cardData.e_cardType.Text, text.cardType);
		Assert.Equal("cat", text.str());
		cardDataPicture picture = (cardDataPicture)read.items[3];
		Assert.Equal(1, picture.ID);
		Assert.Equal(cardData.e_cardType.Picture, picture.cardType);
		Assert.Equal(new Size(3, 2), picture.image().Size);
	}

	[Fact]
	public void CardsWithTheSameIDAreEqual()
	{
		// Equality ignores card type and content, so a text card and a picture card with ID 4
		// match; the picture may even be null.
		Assert.Equal<cardData>(new cardDataString(4, "a"), new cardDataPicture(4, null));
		Assert.Equal(new cardDataString(4, "a").GetHashCode(), new cardDataString(4, "b").GetHashCode());
		Assert.NotEqual<cardData>(new cardDataString(4, "a"), new cardDataString(5, "a"));
		Assert.False(new cardDataString(4, "a").Equals(null));
	}

	[Fact]
	public void UploadPictureShowsThePictureFile()
	{
		string fileName = Path.GetTempFileName();
		new Bitmap(5, 4).Save(fileName, ImageFormat.Bmp);
		dataEntry entry = new dataEntry();
		Assert.Null(entry.PBImgRep.Image);
		entry.uploadPicture(fileName);
		Assert.Equal(new Size(5, 4), entry.PBImgRep.Image.Size);
	}

	[Fact]
	public void PlayingAMissingFileOrWithoutASoundDeviceReturns()
	{
		// Each backslash becomes a folder separator; the file is missing, so both the background
		// call and the waiting call return at once.
		sound.PlaySound("sound\\\\no such file.wav", false, false);
		sound.PlaySound("sound\\\\no such file.wav", false, true);
		string wav = Path.Combine(Path.GetTempPath(), "silent.wav");
		File.WriteAllBytes(wav, new byte[] { 0x52, 0x49, 0x46, 0x46, 40, 0, 0, 0, 0x57, 0x41, 0x56, 0x45, 0x66, 0x6d, 0x74, 0x20, 16, 0, 0, 0, 1, 0, 1, 0, 0x40, 0x1f, 0, 0, 0x40, 0x1f, 0, 0, 1, 0, 8, 0, 0x64, 0x61, 0x74, 0x61, 4, 0, 0, 0, 0x80, 0x80, 0x80, 0x80 });
		// The file exists now; PlaySound either returns early without a device or plays it, and
		// play swallows errors, so the test passes if nothing escapes.
		sound.PlaySound(wav, false, true);
		sound.PlaySound(wav, false, false);
		// Gives the background player thread time to run before the test ends.
		System.Threading.Thread.Sleep(500);
	}
}
