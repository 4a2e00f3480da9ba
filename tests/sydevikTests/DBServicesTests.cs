/*
 * Tests that DBServices and AccessDBServices agree on quote escaping, row renumbering and
 * boolean-integer conversion.
 */
using System.Data;
using sydevik.bDBServices;
using Xunit;

public class DBServicesTests
{
	[Fact]
	public void CleanSQLDoublesAQuoteInsideALiteral()
	{
		string sql = "SELECT * FROM decks WHERE name = 'O'Brien'";
		Assert.Equal("SELECT * FROM decks WHERE name = 'O''Brien'", DBServices.cleanSQL(sql));
		Assert.Equal("SELECT * FROM decks WHERE name = 'O''Brien'", AccessDBServices.cleanSQL(sql));
		// Quotes that open and close separate literals stay single; only a quote inside a literal
		// is doubled.
		Assert.Equal("SELECT 'a', 'b'", DBServices.cleanSQL("SELECT 'a', 'b'"));
	}

	[Fact]
	public void FixIndexInTableNumbersTheRows()
	{
		DataTable dt = new DataTable();
		dt.Columns.Add("index1", typeof(int));
		for (int i = 0; i < 3; i++)
		{
			dt.Rows.Add(7);
		}
		// Every row starts at 7; renumbering writes 0, 1, 2 in row order, and a second run
		// overwrites the edited value.
		DBServices.fixIndexInTable(dt);
		Assert.Equal(new object[] { 0, 1, 2 }, new object[] { dt.Rows[0]["index1"], dt.Rows[1]["index1"], dt.Rows[2]["index1"] });
		dt.Rows[0]["index1"] = 9;
		AccessDBServices.fixIndexInTable(dt);
		Assert.Equal(0, dt.Rows[0]["index1"]);
	}

	[Fact]
	public void BooleansConvertToIntegersAndBack()
	{
		Assert.Equal(1, DBServices.booleanToInteger(true));
		Assert.Equal(0, AccessDBServices.booleanToInteger(false));
		// Any nonzero integer, here -3, counts as true.
		Assert.True(DBServices.integerToBoolean(-3));
		Assert.False(AccessDBServices.integerToBoolean(0));
	}
}
