/*
 * Picture card; the base class keeps the ID and type, and this subclass only holds the image.
 */
using System;
using System.Drawing;

namespace sydevik.memoryLib
{
	[Serializable]
	public class cardDataPicture : cardData
	{
		private Image m_image;

		public cardDataPicture(int _ID, Image _image) : base(_ID, e_cardType.Picture)
		{
			m_image = _image;
		}

		public Image image()
		{
			return m_image;
		}
	}
}
