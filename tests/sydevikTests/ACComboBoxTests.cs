/*
 * Drives ACComboBox's autocomplete by calling its protected OnKeyPress directly, then checks which
 * item got selected and how much of the text stays highlighted.
 */
using System.Windows.Forms;
using sydevik.bControls;
using Xunit;

public class ACComboBoxTests
{
	class TypedComboBox : ACComboBox
	{
		public KeyPressEventArgs type(char key)
		{
			KeyPressEventArgs e = new KeyPressEventArgs(key);
			OnKeyPress(e);
			return e;
		}
	}

	[Fact]
	public void TypingAPrefixCompletesTheFirstMatchingItem()
	{
		TypedComboBox box = new TypedComboBox();
		box.Items.AddRange(new object[] { "apple", "banana", "bandana" });
		Assert.True(box.type('b').Handled);
		Assert.Equal(1, box.SelectedIndex);
		Assert.Equal("banana", box.Text);
		// 'b' matches banana before bandana; the selection starts after the one typed letter and
		// covers the five completed ones.
		Assert.Equal(1, box.SelectionStart);
		Assert.Equal(5, box.SelectionLength);
		Assert.False(box.type('x').Handled);
		Assert.Equal(1, box.SelectedIndex);
	}

	[Fact]
	public void AControlKeyIsLeftAlone()
	{
		TypedComboBox box = new TypedComboBox();
		box.Items.Add("apple");
		Assert.False(box.type('\b').Handled);
		Assert.Equal(-1, box.SelectedIndex);
	}
}
