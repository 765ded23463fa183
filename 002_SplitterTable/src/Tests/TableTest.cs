/*
 * NUnit tests for Table. One checks that converting a width from percent to pixels and back
 * returns the same value. The others host a 2-by-2 table in a shown form and send it synthetic
 * clicks and drops to check hit testing and scrolling.
 */
using NUnit.Framework;

using System.Drawing;
using System.Linq;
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


			// For each percent from 20 to 74 at a width of 248, converting to pixels and back must
			// return that percent, so rounding must not lose a step.
			for (int i = 20; i < 75; i++)
			{
				int j = table.getPixelWidthNoCheck(i);
				Assert.AreEqual(i ,table.getPercentWidthNoCheck( j));
			}
			
		}

		// A table as a form holds it, with mouse and drop input sent to it as Windows does.
		private class InputTable : Table
		{
			public InputTable() : base(2, 2) { }
			public void Click(int x, int y) { OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, x, y, 0)); }
			public void Drop(object data, Point at)
			{
				// Drag events carry screen coordinates, so the table-relative point is converted
				// before the event is built.
				Point p = PointToScreen(at);
				OnDragDrop(new DragEventArgs(new DataObject(data), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.None));
			}
		}

		private static InputTable Shown(Form form)
		{
			InputTable table = new InputTable { Size = new Size(200, 150) };
			form.Controls.Add(table);
			form.Show();
			table.Refresh();
			return table;
		}

		[Test]
		public void EmptySpaceBelowTheRowsAndForeignDataHitNoCell()
		{
			using (Form form = new Form())
			{
				InputTable table = Shown(form);
				TableCell first = table.GetCell(0, 0);
				first.Control = new Label { Text = "first" };
				table.Click(first.X + 5, 140);
				Assert.IsNull(table.SelectedCell);
				// Text dragged in from another program lands on a cell and changes nothing.
				Assert.DoesNotThrow(() => table.Drop("text", new Point(first.X + 5, first.Y + 5)));
				Assert.AreEqual("first", first.Control.Text);
			}
		}

		[Test]
		public void ATallLastRowCanBeScrolledToItsBottom()
		{
			using (Form form = new Form())
			{
				InputTable table = Shown(form);
				table.AddRows(2);
				TableCell last = table.GetCell(3, 0);
				last.Control = new Panel { Tag = "Picture", Height = 200 };
				table.Refresh();
				table.Refresh();
				VScrollBar bar = table.Controls.OfType<VScrollBar>().Single();
				// The bar's last reachable value, Maximum minus LargeChange plus 1, plus its
				// visible height must reach the bottom edge of the 200-pixel control.
				Assert.GreaterOrEqual(bar.Maximum - bar.LargeChange + 1 + bar.Height, last.Y + 200);
			}
		}
	}
}
