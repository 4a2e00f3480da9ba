/*
 * Combo box that completes typed text to the first matching item, preferring an exact match, and
 * selects the untyped remainder so the next key overwrites it.
 */
using System.Windows.Forms;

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
			if (char.IsControl(e.KeyChar))
			{
				return;
			}
			string txt = Text.Substring(0, SelectionStart) + e.KeyChar.ToString();
			int foundIndex = FindStringExact(txt);
			if (foundIndex==-1)
			{
				foundIndex = FindString(txt);
			}
			if (foundIndex==-1)
			{
				return;
			}
			SelectedIndex = foundIndex;
			SelectionStart = txt.Length;
			SelectionLength = Text.Length - SelectionStart;
			// Handled, since SelectedIndex already supplied the typed character; typing "b" after
			// "a" with item "Abc" shows "Abc" with "c" selected.
			e.Handled = true;
			base.OnKeyPress(e);
		}
	}
}
