using System;
using System.Collections;

namespace sydevik.memoryLib
{
	/// <summary>
	/// a card deck, saved by the game builder into a .mem file with BinaryFormatter
	/// </summary>
	[Serializable]
	public class cardDataCollection
	{
		public string name;
		public string description;
		public ArrayList items;
	}
}
