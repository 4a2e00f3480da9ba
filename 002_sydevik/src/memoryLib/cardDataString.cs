/*
 * Text card; the base class keeps the ID and type, and this subclass only holds the string.
 */
using System;

namespace sydevik.memoryLib
{
	[Serializable]
	public class cardDataString : cardData
	{
		private string m_str;

		public cardDataString(int _ID, string _str) : base(_ID, e_cardType.Text)
		{
			m_str = _str;
		}

		public string str()
		{
			return m_str;
		}
	}
}
