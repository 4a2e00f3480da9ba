using System;

namespace sydevik.memoryLib
{
	/// <summary>
	/// one card of a memory deck; two cards are a pair when their IDs are equal
	/// </summary>
	[Serializable]
	public abstract class cardData
	{
		public enum e_cardType
		{
			Picture,
			Text
		}

		private int m_ID;
		private e_cardType m_cardType;

		protected cardData(int _ID, e_cardType _cardType)
		{
			m_ID = _ID;
			m_cardType = _cardType;
		}

		public int ID
		{
			get
			{
				return m_ID;
			}
		}

		public e_cardType cardType
		{
			get
			{
				return m_cardType;
			}
		}

		// memoryBoard.isValid finds the partner of a card with ArrayList.IndexOf, which uses Equals
		public override bool Equals(object obj)
		{
			cardData other = obj as cardData;
			return other != null && other.ID == m_ID;
		}

		public override int GetHashCode()
		{
			return m_ID;
		}
	}
}
