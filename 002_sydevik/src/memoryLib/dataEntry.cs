using System.Drawing;
using System.Windows.Forms;

namespace sydevik.memoryLib
{
	/// <summary>
	/// one card of a pair in the game builder: the pair number, the card's text or its picture
	/// </summary>
	public partial class dataEntry : UserControl
	{
		public dataEntry()
		{
			InitializeComponent();
		}

		public void uploadPicture(string fileName)
		{
			PBImgRep.Image = Image.FromFile(fileName);
		}
	}
}
