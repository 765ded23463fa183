using NUnit.Framework;

using System.Drawing;
using System.Windows.Forms;

namespace SplitterTable.Tests
{
	[TestFixture]
	public class TableTest
	{
		[Test]
		public void getPixelWidth ()
		{
			Table table= new Table();

			Size s = new Size(248, 303);
			table.Size = s;


			// Each percent from 20 to 74 must survive the trip to pixels and back.
			for (int i = 20; i < 75; i++)
			{
				int j = table.getPixelWidthNoCheck(i);
				Assert.AreEqual(i ,table.getPercentWidthNoCheck( j));
			}
			
		}
	}
}
