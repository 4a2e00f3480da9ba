using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

/// <summary>
/// combo box schopny autokompletace s vlastnosti AutoCompleteCaseSensitive 
/// </summary>
namespace sydevik.bControls
{
	public class ACComboBox : ComboBox
	{
		public ACComboBox() : base()
		{
		}
		protected override void OnKeyPress(KeyPressEventArgs e)
		{
			int prevIndex;
			if ((char.IsControl(e.KeyChar)))
			{
				return;
			}
			string txt = Text.Substring(0, SelectionStart) + Conversions.ToString(e.KeyChar);
			prevIndex = FindStringExact(txt);
			if (prevIndex==-1)
			{
				prevIndex = FindString(txt);
			}
			if (prevIndex==-1)
			{
				return;
			}
			SelectedIndex = prevIndex;
			SelectionStart = txt.Length;
			SelectionLength = Text.Length - SelectionStart;
			e.Handled = true;
			base.OnKeyPress(e);
		}
	}
}
