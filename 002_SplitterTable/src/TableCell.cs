/*
 * Holds one table cell's position, size, hosted control and cached bitmap, and tracks whether that
 * bitmap still matches the cell. Changing the width, height or control, a text change in the
 * control, or a call to Refresh marks the bitmap stale. Assigning Bitmap marks it current, and
 * Actual reports it current only while a bitmap is present.
 */
using System;
using System.Drawing;
using System.Windows.Forms;


namespace SplitterTable
{
	public class TableCell
	{
		public int RowIndex { get; internal set;}
		public int ColIndex { get; internal set;}
		public int X { get; internal set;}
		public int Y { get; internal set;}

		public static int DefaultCellWidth = 85;

		private bool actual = false;
		private Bitmap bitmap;
		private Control c;
		private int width = DefaultCellWidth;
		private int? height;
		private object tag;


		public TableCell()
		{

		}

		public Control Control
		{ 
			set{
				// The old control's TextChanged handler is removed before the swap, so a replaced
				// control no longer marks this cell stale.
				if(c!=null) c.TextChanged-=new EventHandler(c_TextChanged);
				c = value;
				if(c!=null){
					c.TextChanged+=new EventHandler(c_TextChanged);
					actual = false;
				}
			}
			get { return c; }
		}




		public int Width { 
			set {
				width=value;
				actual=false;
			}
			get { return width; }
		}
		public int Height
		{
			set {

				Control.Height = value;
				height = value;
				actual = false;
			}
			get { 
				int i;
				if(height.HasValue)
					i = height.Value;
				else
					i=Control.Height;

				// An explicit height takes precedence over the control's height, and either is
				// raised to at least 5, so a 2-pixel control reports 5.
				return Math.Max( i , 5); }
		}

		public object Tag { set{ tag=value; } get { return tag; } }


		public bool Actual	{
			get{ return actual && bitmap!=null; }
		}

		internal Bitmap Bitmap
		{
			set{ bitmap = value;  actual = true; }
			get { return bitmap; }
		}


		void c_TextChanged(object sender, EventArgs e)
		{
			actual = false;
		}

		public void Refresh()
		{
			actual = false;
		}


	}
}
