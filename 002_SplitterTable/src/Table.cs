/*
 * A Windows Forms control that lays out a grid of TableCell objects, paints each cell's hosted
 * control as a bitmap snapshot, and lets the user select, drag, drop and resize cells. Rows are
 * held in `rows`, with a parallel `rheights` list of row heights, and `cols_count` tracks the
 * longest row length. Edits that change the structure set _HasStructuralChanges, so the next
 * OnPaint rebuilds `distwidths`, the sorted list of cell right edges that IsInzone searches. Mouse
 * handlers use FindCell for hit testing, and FindCell also flags when the pointer is near a cell's
 * right edge; OnMouseDown and OnMouseUp take a row's edges out of distwidths during a resize and
 * put them back afterwards. InitScroll runs on every paint and resize, and the scroll values
 * offset both drawing and hit testing.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using System.Drawing;
using System.Drawing.Design;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;

namespace SplitterTable
{
	/// <summary>
	/// Description of Table.
	/// </summary>
	public class Table : Control
	{
		#region delegates
		/// <summary>
		/// Raised on each mouse move of a resize drag, with SelectedCell and that move's horizontal
		/// change in pixels.
		/// </summary>
		public delegate void dCellResized(TableCell cell, int deltaX);
		public event dCellResized CellResized;

		/// <summary>
		/// Returning false stops a selection change in the SelectedCell setter and turns drops off
		/// in OnDragEnter.
		/// </summary>
		public delegate bool dCanCellSelect(TableCell cell);
		public event dCanCellSelect CanCellSelect;

		public delegate void dCellSelected(TableCell cell);
		public event dCellSelected CellSelected;

		/// <summary>
		/// Called by SetControl before it puts a non-null control into a cell whose Tag is set;
		/// returning false cancels the placement.
		/// </summary>
		public delegate bool dGetResult(TableCell cell);
		public event dGetResult DelControl;

		/// <summary>
		/// Raised after a control lands in a target cell; sourceTag is the source cell's Tag on a
		/// move drop and null in the other cases. CopyCell is raised on copy drops with the source
		/// cell's Tag.
		/// </summary>
		public delegate void dCellDraged(TableCell cell, object sourceTag);
		public event dCellDraged CellDraged;

		public event dCellDraged CopyCell;
		#endregion

		#region private variables
		private readonly Color selectedColor = Color.Blue;

		private const int tableHeightBorder = 26;
		/// <summary>
		/// Added once to total_width.
		/// </summary>
		private const int tableWidthBorder = 5;
		/// <summary>
		/// Scale factor used by getPercentWidthNoCheck and getPixelWidthNoCheck.
		/// </summary>
		public const double WidthShrinker = 0.907;
		/// <summary>
		/// Thickness of both scroll bars, and the side of the corner square painted where they
		/// meet.
		/// </summary>
		private const int scroll_width = 20;

		private Pen celpen;
		private Pen pen;
		private HScrollBar HScroll;
		private VScrollBar VScroll;
		private TableCell selectedCell;

		/// <summary>
		/// Right edges (X + Width) of the cells, kept sorted because IsInzone uses BinarySearch; it
		/// holds one entry per cell, so duplicate values are allowed.
		/// </summary>
		private List<int> distwidths = new List<int>();

		private Color borderColor = Color.Black;
		private Color VFixerColor = Color.Blue;
		private Color cellBorderColor = Color.Gray;

		private int borderWidth = 1;
		/// <summary>
		/// X position, in table coordinates, of a vertical guide line; any value of zero or less
		/// means no guide. OnPaint draws it, FixSeletedCellWidth snaps the selected cell to it, and
		/// OnMouseUp resets it to -1.
		/// </summary>
		public int VFixer = -1;

		public bool CanDrag = true;
		public bool CanResize = true;
		public bool UseSmartResizing = true;

		private int cellBorderWidth = 1;

		private int cellSpasing = 3;
		private bool _HasStructuralChanges = false;

		/// <summary>
		/// While true, the guide line is neither drawn nor applied to the cell width.
		/// </summary>
		public bool IsShiftPressed = false;
		/// <summary>
		/// Default row height; every new entry in rheights starts at this value.
		/// </summary>
		private int rowsHeigth = 25;

		private int rowsSpasing = 3;
		private int tablePadding = 3;

		/// <summary>
		/// One height per row, inserted and removed in step with `rows` so that indexes match.
		/// </summary>
		private readonly List<int> rheights = new List<int>();

		/// <summary>
		/// Slots may hold null after DeleteSelectedCell, and a row may be shorter than cols_count,
		/// so reads go through GetCell.
		/// </summary>
		private readonly List<List<TableCell>> rows = new List<List<TableCell>>();

		/// <summary>
		/// Set by OnMouseMove while the pointer is in a resize zone; OnMouseDown and OnMouseUp read
		/// it.
		/// </summary>
		private bool __cellinresizing = false;
		/// <summary>
		/// Updated only when no resize is in progress, so it stays on the cell where the resize
		/// drag began.
		/// </summary>
		private TableCell __celltoresize;
		private Point __LastPoint;
		/// <summary>
		/// Set by FindCell. Example: with X=10, Width=100 and spacing 3, right is 113, and x values
		/// strictly between 110 and 113 put the pointer in the resize zone.
		/// </summary>
		private bool __resize;
		#endregion

		#region constructor
		public Table()
		{
			init();
		}
		/// <summary>
		/// Rows must come first: AddCols pads only the rows that already exist, so with no rows it
		/// would leave cols_count at 0.
		/// </summary>
		public Table(int rows, int cols)
		{
			init();
			AddRows(rows);
			AddCols(cols);
		}
		#endregion

		#region public types
		/// <summary>
		/// Each set rebuilds celpen, the dashed pen used for cell outlines.
		/// </summary>
		public int CellBorderWidth
		{
			set
			{
				cellBorderWidth = value;
				CreateCellPen();
			}
			get { return cellBorderWidth; }
		}

		public Color CellBorderColor
		{
			set
			{
				cellBorderColor = value;
				CreateCellPen();
			}
			get { return cellBorderColor; }
		}

		#endregion

		#region private properties
		/// <summary>
		/// возвращает общую ширину таблицы
		/// </summary>
		private int total_width
		{
			get
			{
				// An empty table measures 0, so InitScroll hides the horizontal bar.
				if (RowsCount <= 0) return 0;
				int w = GetRowWidth(0);
				for (int i = 1; i < rows.Count; i++)
				{
					int row_w = GetRowWidth(i);
					if (row_w > w)
						w = row_w;
				}
				// Example: widest row 200, 3 columns, spacing 3, padding 3 → 200 + 9 + 6 + 5 =
				// 220.
				return w + ColsCount * cellSpasing + tablePadding * 2 + tableWidthBorder;
			}
		}

		/// <summary>
		/// возвращает общую высоту таблицы
		/// </summary>
		private int total_height
		{
			get
			{
				if (RowsCount <= 0) return 0;
				int h = 0;
				for (int i = 0; i < rows.Count; i++)
					h += rheights[i];
				// Example: two rows of 25, spacing 3, padding 3 → 50 + 6 + 6 + 1 = 63.
				return h + RowsCount * RowsSpasing + tablePadding * 2 + 1;
			}
		}

		public bool HasStructuralChanges
		{
			get { return _HasStructuralChanges; }
			set { _HasStructuralChanges = value; }
		}

		public int TablePadding
		{
			set { tablePadding = value; }
			get { return tablePadding; }
		}

		/// <summary>
		/// Subtracted from Width in the percent and pixel width conversions.
		/// </summary>
		public int CellBorder
		{
			get { return TablePadding + BorderWidth; }
		}

		public int CellSpasing
		{
			set { cellSpasing = value; }
			get { return cellSpasing; }
		}

		public int RowsSpasing
		{
			set { rowsSpasing = value; }
			get { return rowsSpasing; }
		}

		public int RowsCount
		{
			get { return rows.Count; }
		}

		private int cols_count;

		public int ColsCount
		{
			get { return cols_count; }
		}

		/// <summary>
		/// Rows still at the old default height take the new value, and rows grown to another
		/// height keep theirs.
		/// </summary>
		public int RowHeigth
		{
			set
			{
				for (int cnt = 0; cnt < RowsCount; cnt++)
				{
					if (rheights[cnt] == rowsHeigth)
						rheights[cnt] = value;
				}
				rowsHeigth = value;
				Invalidate();
			}
			get { return rowsHeigth; }
		}

		public int BorderWidth
		{
			set
			{
				borderWidth = value;
				pen = new Pen(new SolidBrush(borderColor), borderWidth);
			}
			get { return borderWidth; }
		}
		/// <summary>
		/// Цвет рамки
		/// </summary>
		public Color BorderColor
		{
			set
			{
				borderColor = value;
				pen = new Pen(new SolidBrush(borderColor), borderWidth);
			}
			get { return borderColor; }
		}

		/// <summary>
		/// CanCellSelect is asked even when value is null or equals the current cell. A veto leaves
		/// the selection as it is and raises no event, and CellSelected fires only on a real
		/// change.
		/// </summary>
		public TableCell SelectedCell
		{
			get { return selectedCell; }
			set
			{
				bool accept = true;
				if (CanCellSelect != null)
				{
					accept = CanCellSelect(value);
					if (!accept) return;
				}
				if (selectedCell != value)
				{
					selectedCell = value;
					if (CellSelected != null)
						CellSelected(value);
				}
			}
		}

		#endregion

		#region private
		/// <summary>
		/// Double buffering with user painting serves the custom OnPaint. The scroll bars are child
		/// controls that stay hidden until InitScroll needs them, and their Scroll handlers only
		/// repaint, because OnPaint reads their Value.
		/// </summary>
		private void init()
		{
			SetStyle(ControlStyles.DoubleBuffer, true);
			SetStyle(ControlStyles.OptimizedDoubleBuffer, true);
			SetStyle(ControlStyles.UserPaint, true);
			SetStyle(ControlStyles.AllPaintingInWmPaint, true);
			SetStyle(ControlStyles.ContainerControl, true);
			SetStyle(ControlStyles.SupportsTransparentBackColor, true);
			pen = new Pen(new SolidBrush(borderColor), borderWidth);
			CreateCellPen();

			TabStop = false;
			HScroll = new HScrollBar();
			VScroll = new VScrollBar();
			VScroll.Scroll += new ScrollEventHandler(VScroll_Scroll);
			HScroll.Scroll += new ScrollEventHandler(HScroll_Scroll);
			HScroll.Visible = false;
			VScroll.Visible = false;
			Controls.Add(HScroll);
			Controls.Add(VScroll);
			AllowDrop = true;
		}

		// Init Method From Code Generator
		public void InitOnForm(string name, ContextMenuStrip menu)
		{
			AllowDrop = true;
			BorderColor = Color.Black;
			BorderWidth = 1;
			CellBorderColor = Color.Gray;
			CellBorderWidth = 1;
			CellSpasing = 3;
			ContextMenuStrip = menu;
			Location = new Point(126, 74);
			Name = name;
			RowHeigth = 25;
			RowsSpasing = 3;
			SelectedCell = null;
			TabIndex = 30;
			TablePadding = 3;
			TabStop = false;
			Text = "Table1";
			Visible = false;
		}

		/// <summary>
		/// Dashed pen shared by all unselected cell outlines.
		/// </summary>
		private void CreateCellPen()
		{
			celpen = new Pen(new SolidBrush(cellBorderColor), cellBorderWidth);
			celpen.DashStyle = DashStyle.Dash;
		}
		#endregion

		#region override void
		/// <summary>
		/// Перерисовывает таблицу
		/// </summary>
		/// <param name="e"></param>
		protected override void OnPaint(PaintEventArgs e)
		{
			base.OnPaint(e);  //вызываем OnPaint предка
			// Runs first so that a hidden bar already has Value 0 before the scroll offsets are
			// taken.
			InitScroll();
			Graphics g = e.Graphics;
			int cell_x;
			// cell_x and cell_y are table coordinates; the scroll values are subtracted only when
			// the drawing rectangles are built.
			int cell_y = tablePadding;
			for (int cnt = 0; cnt < rows.Count; cnt++)
			{
				cell_x = tablePadding;
				int height_row = rowsHeigth;
				for (int col = 0; col < cols_count; col++)
				{
					// Grows height_row for picture-tagged controls and for labels whose text is
					// wider than the cell: line height × wrapped lines + 26. Example: line height
					// 15 and 3 lines → 71.
					for (int _c = 0; _c < cols_count; _c++)
					{
						TableCell cell = GetCell(cnt, _c);
						if (cell != null)
						{
							if (cell.Control != null)
							{
								if (cell.Control.Height > height_row &&
									cell.Control.Tag == (object)"Picture")
								{
									height_row = cell.Control.Height;
								}
								else if (cell.Control is Label)
								{
									SizeF size = g.MeasureString(cell.Control.Text, cell.Control.Font);

									if (size.Width > cell.Width)
									{
										List<string> strs = Wrap(cell.Control.Text, cell.Control.Width, g, cell.Control.Font);
										int _height = (int)size.Height * strs.Count + 26;

										if (_height > height_row)
										{
											height_row = _height;
										}
									}
								}
							}
							// A row grows to height_row, and a row taller than the default is set
							// back to height_row, so it shrinks again when its content does.
							if (rheights[cnt] < height_row)
							{
								rheights[cnt] = height_row;
							}
							else if (rheights[cnt] > rowsHeigth)
							{
								rheights[cnt] = height_row;
							}
						}
					}
					TableCell c1 = GetCell(cnt, col);
					if (c1 != null)
					{
						// Positions are recomputed on each paint from the widths of the cells
						// before this one in the row.
						c1.X = cell_x;
						c1.Y = cell_y;
						Rectangle rec_cell = new Rectangle(c1.X - HScroll.Value, c1.Y - VScroll.Value, c1.Width, rheights[cnt]);
						Control cnt_control = c1.Control;

						int width;

						if (cnt_control != null)
						{
							if (c1.Height > rheights[cnt])
							{
								c1.Height = rheights[cnt];
							}
							// The control is forced 3 px narrower than its cell, and the snapshot
							// bitmap uses that width.
							width = cnt_control.Width = c1.Width - 3;
							int height = c1.Height;
							Bitmap bitm;
							// Actual means the cached bitmap is reused; the row grows to fit its
							// height.
							if (c1.Actual)
							{
								bitm = c1.Bitmap;
								if (c1.Bitmap.Height > rheights[cnt])
								{
									rheights[cnt] += c1.Bitmap.Height - rheights[cnt];
								}
								if (height_row < rheights[cnt])
								{
									height_row = rheights[cnt];
								}
							}
							else
							{
								SizeF size = g.MeasureString(cnt_control.Text, cnt_control.Font);
								Graphics gr;
								// Wide labels are drawn with their text blanked (background only),
								// then their wrapped lines are drawn one line height apart, and
								// the text is restored.
								if (cnt_control is Label && size.Width > cnt_control.Width)
								{
									List<string> strs = Wrap(cnt_control.Text, cnt_control.Width, g, cnt_control.Font);
									height = (int)size.Height * strs.Count + 26;
									c1.Height = cnt_control.Height = height;
									bitm = new Bitmap(width, height);
									gr = Graphics.FromImage(bitm);
									if (height > rheights[cnt])
									{
										rheights[cnt] += height - rheights[cnt];
									}

									if (height_row < height)
									{
										height_row = height;
									}

									string strText = cnt_control.Text;
									cnt_control.Text = "";
									cnt_control.DrawToBitmap(bitm, new Rectangle(0, 0, width, height));
									cnt_control.Text = strText;
									Brush brush = new SolidBrush(cnt_control.ForeColor);
									for (int i = 0; i < strs.Count; i++)
									{
										gr.DrawString(strs[i], cnt_control.Font, brush, 0, size.Height * i);
									}
									// If the wrapped text still fits the default height and
									// nothing else enlarged the row, the row stays at the default
									// height.
									if (height <= rowsHeigth && height_row == rowsHeigth)
									{
										height = rowsHeigth;
										rheights[cnt] = rowsHeigth;
										rec_cell.Height = rowsHeigth;
									}
								}
								else
								{
									// fix bug cell height
									if (rheights[cnt] > rowsHeigth && height_row == rowsHeigth)
									{
										height = rheights[cnt];
										c1.Height = height;
										rec_cell.Height = rowsHeigth;
										rheights[cnt] = rowsHeigth;
										height = rowsHeigth;
										c1.Height = height;
										rec_cell.Height = rowsHeigth;
									}
									bitm = new Bitmap(width, height);
									gr = Graphics.FromImage(bitm);
									try
									{
										// The control is drawn vertically centred in the bitmap; a
										// failing DrawToBitmap leaves the bitmap blank.
										cnt_control.DrawToBitmap(bitm, new Rectangle(0, (height - c1.Control.Height) / 2, width, height));
									}
									catch
									{

									}
								}

								// On Windows with major version below 6, the text of a TextBox or
								// ComboBox is drawn again over the snapshot, centred vertically in
								// the cell.
								if (Environment.OSVersion.Version.Major < 6 && (cnt_control is TextBox || cnt_control is ComboBox))
								{
									float ht = size.Height;
									gr.DrawString(cnt_control.Text, cnt_control.Font, new SolidBrush(cnt_control.ForeColor), 0, (c1.Height - ht) / 2);
								}

								gr.Dispose();
								// The previous cached bitmap is disposed before it is replaced, so
								// each cell holds one.
								if (c1.Bitmap != null) c1.Bitmap.Dispose();
								c1.Bitmap = bitm;
							}

							int cx = rec_cell.X + 2;
							int cy;
							// Example: cell rectangle height 40 and bitmap height 26 → cy = Y + 7.
							if (rec_cell.Height - height > 0)
							{
								cy = rec_cell.Y + (rec_cell.Height - height) / 2;
							}
							else
							{
								cy = rec_cell.Y;
							}
							g.DrawImage(bitm, cx, cy);
						}
						// Null cells take up no width, so the cells after them move left.
						cell_x += cellSpasing + c1.Width;
					}
				}
				// рисуем рамки, чтобы различать соседние ячейки
				for (int col = 0; col < cols_count; col++)
				{
					TableCell cell = GetCell(cnt, col);
					if (cell != null)
					{
						Rectangle rec_cell = new Rectangle(cell.X - HScroll.Value, cell.Y - VScroll.Value, cell.Width, rheights[cnt]);
						Pen penc = celpen;
						// The selected cell gets a solid pen created and disposed for each paint;
						// the shared celpen is not disposed.
						if (cell == SelectedCell)
							penc = new Pen(selectedColor);
						g.DrawRectangle(penc, rec_cell);
						if (penc != celpen) penc.Dispose();
					}
				}
				// Rows stack by height plus spacing; FindCell maps y to a row with the same kind
				// of running sum.
				cell_y += rheights[cnt] + rowsSpasing;
			}
			if (VScroll.Visible && HScroll.Visible)
			{
				using (Brush corner = new SolidBrush(BackColor))
					g.FillRectangle(corner, VScroll.Left, HScroll.Top, scroll_width, scroll_width);
			}
			// Drawn last so that cell content cannot cover the border.
			g.DrawRectangle(pen, 0, 0, Width - 1, Height - 1);

			if (VFixer > 0 && !IsShiftPressed)
			{
				// The guide is stored in table coordinates, so the horizontal scroll is subtracted
				// before drawing.
				int fixer_x = VFixer - HScroll.Value;
				using (Pen guide = new Pen(VFixerColor, 2))
					g.DrawLine(guide, new Point(fixer_x, 0), new Point(fixer_x, this.Size.Height));
			}

			//check _HasStructuralChanges
			if (_HasStructuralChanges)
			{
				// Runs after the loop so that the edges reflect the X positions just assigned.
				Preparedistwidths();
				_HasStructuralChanges = false;
			}
		}

		/// <summary>
		/// Only the first data format is read. AllowedEffect Copy comes from a left-button cell
		/// drag and creates a new control of the same type; Move comes from a right-button drag and
		/// moves the control; any other drop is read as a ToolboxItem or a plain Control.
		/// </summary>
		protected override void OnDragDrop(DragEventArgs e)
		{
			base.OnDragDrop(e);
			string[] formats = e.Data.GetFormats();
			if (formats.Length > 0)
			{
				object objs = e.Data.GetData(formats[0]);
				ToolboxItem toolbar_item = null;
				TableCell cell = null;
				if (e.AllowedEffect == DragDropEffects.Copy)
				{
					cell = objs as TableCell;
					if (cell == null) return;
					Type control_type = cell.Control.GetType();
					toolbar_item = new ToolboxItem(control_type);
				}
				else if (e.AllowedEffect == DragDropEffects.Move)
				{
					cell = objs as TableCell;
				}
				else
				{
					toolbar_item = objs as ToolboxItem;
				}
				Point pf = PointToClient(new Point(e.X, e.Y));
				TableCell target_cell = FindCell(pf.X, pf.Y);
				if (toolbar_item == null && target_cell != null)
				{
					if (cell != null)
					{
						// Dropping a cell on itself moves nothing and sets the effect to None.
						if (cell.ColIndex != target_cell.ColIndex || cell.RowIndex != target_cell.RowIndex)
						{
							Control cnt = cell.Control;
							// The target can refuse through DelControl, and the source is cleared
							// only after the target accepts; clearing with null never calls
							// DelControl.
							if (!SetControl(cnt, target_cell)) return;
							SetControl(null, cell);
							if (CellDraged != null)
							{
								CellDraged(target_cell, cell.Tag);
							}
							// Cleared after the handler has received the tag, so the tag moves
							// with the control.
							cell.Tag = null;
						}
						else
						{
							e.Effect = DragDropEffects.None;
						}
					}
					else
					{
						// Data from another program, such as text or files, is no control and is
						// not dropped.
						Control cnt = objs as Control;
						if (cnt == null || !SetControl(cnt, target_cell)) return;
						if (CellDraged != null)
						{
							CellDraged(target_cell, null);
						}
						if (CellSelected != null)
						{
							CellSelected(target_cell);
						}
					}
					SelectedCell = target_cell;
					Invalidate();
					Refresh();
				}
				if (toolbar_item != null && target_cell != null)
				{
					// Created from the item's type directly: without a designer host, CreateComponents
					// throws on Mono.
					Control cnt = (Control)Activator.CreateInstance(Type.GetType(toolbar_item.TypeName + ", " + toolbar_item.AssemblyName.FullName));
					if (!SetControl(cnt, target_cell)) return;
					if (CellDraged != null)
					{
						CellDraged(target_cell, null);
					}
					if (e.AllowedEffect == DragDropEffects.Copy)
					{
						// CopyCell receives the source cell's tag as well as the new target.
						if (CopyCell != null && cell != null) CopyCell(target_cell, cell.Tag);
					}
					if (CellSelected != null)
					{
						CellSelected(target_cell);
					}
					Invalidate();
					Refresh();
				}
			}
		}

		/// <summary>
		/// Every effect is allowed unless CanCellSelect rejects the current selection.
		/// </summary>
		protected override void OnDragEnter(DragEventArgs drgevent)
		{
			base.OnDragEnter(drgevent);
			drgevent.Effect = DragDropEffects.All;
			if (CanCellSelect != null)
			{
				bool can = CanCellSelect(SelectedCell);
				if (!can) drgevent.Effect = DragDropEffects.None; // skip controll drop
			}
		}

		/// <summary>
		/// метод вызывается при перетаскивании объекта над компонентой
		/// </summary>
		/// <param name="e"></param>
		protected override void OnDragOver(DragEventArgs e)
		{
			base.OnDragOver(e);
			Point pf = PointToClient(new Point(e.X, e.Y));
			TableCell target_cell = FindCell(pf.X, pf.Y);
			// The selection follows the pointer during a drag, so CanCellSelect and CellSelected
			// run for each new cell passed over.
			if (target_cell != SelectedCell)
			{
				SelectedCell = target_cell;
				Invalidate();
			}
		}

		/// <summary>
		/// перехватывает движение мыши, при необходимости начинает перетаскивание
		/// </summary>
		/// <param name="e"></param>
		protected override void OnMouseMove(MouseEventArgs e)
		{
			base.OnMouseMove(e);
			// A drag starts once a button is held and the pointer leaves the selected cell, with
			// that cell as the payload: left button gives Copy and right button gives Move, and
			// OnDragDrop tells them apart this way. No drag starts from a resize zone.
			if (CanDrag && !__resize && selectedCell != null && selectedCell.Control != null)
			{
				TableCell cell = FindCell(e.X, e.Y);
				if (selectedCell != cell)
				{
					switch (e.Button)
					{
						case MouseButtons.Left:
							DoDragDrop(selectedCell, DragDropEffects.Copy);
							break;
						case MouseButtons.Right:
							DoDragDrop(selectedCell, DragDropEffects.Move);
							break;
					}
				}
			}
			if (CanResize)
			{
				int delta;
				// __resize changes only in FindCell, which this branch does not call, so resize
				// mode lasts while the left button stays down.
				if (__resize && e.Button == MouseButtons.Left)
				{
					delta = e.X - __LastPoint.X;
					// перетаскиванием мыши меняем размер ячейки
					if (__celltoresize != null)
					{
						// Example: width 100 with delta -97 gives 3 and is rejected; delta -96
						// gives 4 and is accepted.
						if (__celltoresize.Width + delta > 3)
						{
							__celltoresize.Width = __celltoresize.Width + delta;

							if (CellResized != null)
							{
								CellResized(SelectedCell, delta);
							}
						}
					}
					__LastPoint = e.Location;
					Invalidate();
				}
				else
				{
					__celltoresize = FindCell(e.X, e.Y);
				}
				if (__resize)
				{
					__LastPoint = e.Location;
					Cursor = Cursors.VSplit;
					__cellinresizing = true;
				}
				else
				{
					Cursor = Cursors.Default;
					__cellinresizing = false;
				}


			}
		}

		protected override void OnMouseDown(MouseEventArgs e)
		{
			base.OnMouseDown(e);
			// A click outside every cell selects null, which still goes through CanCellSelect.
			SelectedCell = FindCell(e.X, e.Y);
			if (SelectedCell != null)
			{
				if (__cellinresizing)
				{
					// The row's edges are taken out while it is resized, so IsInzone snaps only to
					// edges of other rows; they must be removed before the widths change, or the
					// values no longer match.
					RemovedistwidthsbyRow(SelectedCell.RowIndex);
				}
				Refresh();
			}
		}

		protected override void OnMouseUp(MouseEventArgs e)
		{
			base.OnMouseUp(e);
			if (__cellinresizing)
			{
				//fix Width of selectedcell (to reset VFixer and SelectedCell.Width)
				FixSeletedCellWidth();
				__cellinresizing = false;
				VFixer = -1;
				if (SelectedCell != null)
				{
					// Puts back the row's edges at their new positions, after the width has been
					// snapped.
					AdddistwidthsbyRow(SelectedCell.RowIndex);
				}
				Invalidate();
			}
		}

		protected override void OnResize(System.EventArgs e)
		{
			base.OnResize(e);
			// The scroll bars depend on the client size, so they are recomputed on every resize.
			InitScroll();
		}

		private void VScroll_Scroll(object sender, ScrollEventArgs e)
		{
			Invalidate();
		}

		private void HScroll_Scroll(object sender, ScrollEventArgs e)
		{
			Invalidate();
		}
		#endregion

		#region private void

		/// <summary>
		/// инициализация полос прокрутки
		/// </summary>
		private void InitScroll()
		{
			bool vert = false;
			bool hori = false;
			int width = total_width;
			int height = total_height;
			if (width > Width)
			{
				hori = true;
			}
			else
			{
				HScroll.Value = 0;
				HScroll.Visible = false;
			}
			if (height > Height)
			{
				vert = true;
			}
			else
			{
				VScroll.Value = 0;
				VScroll.Visible = false;
			}
			if (hori)
			{
				int _dValue = vert ? scroll_width : 0;
				HScroll.Bounds = new Rectangle(1, Height - scroll_width - 1, Width - _dValue - 2, scroll_width);
				HScroll.Minimum = 0;
				HScroll.Maximum = width - HScroll.Width + 10;
				HScroll.Visible = true;
			}
			if (vert)
			{
				int _dValue = hori ? scroll_width : 0;
				VScroll.Bounds = new Rectangle(Width - scroll_width - 1, 1, scroll_width, Height - _dValue - 2);
				VScroll.Minimum = 0;
				VScroll.Maximum = height - VScroll.Height + 10;
				VScroll.Visible = true;
			}
		}

		/// <summary>
		/// Находит ячейку по координатам и определяет, находится ли указатель у её правой границы
		/// </summary>
		private TableCell FindCell(int x, int y)
		{
			// Client coordinates become table coordinates by adding the scroll values.
			x += HScroll.Value;
			y += VScroll.Value;
			// Row search sums height plus spacing from 0; padding is not counted.
			int row = rows.Count;
			int bottom = 0;
			for (int i = 0; i < rows.Count; i++)
			{
				// When y is below the last row, row stays past the last row, so no cell is hit.
				bottom += rheights[i] + rowsSpasing;
				if (y < bottom)
				{
					row = i;
					break;
				}
			}
			if (row < RowsCount)
			{
				for (int i = 0; i < rows[row].Count; i++)
				{
					TableCell cell = rows[row][i];
					if (cell != null)
					{
						int left = cell.X;
						int right = cell.Width + left + cellSpasing;
						// Bounds are strict and include the spacing gap after the cell, so the gap
						// counts as part of the cell on its left.
						if (x > left && x < right)
						{
							__resize = x > right - cellSpasing - 3;
							return cell;
						}
					}
				}
			}
			__resize = false;
			return null;
		}

		/// <summary>
		/// Only when CanResize is true, the list is rebuilt from every non-null cell and sorted;
		/// otherwise it stays as it was.
		/// </summary>
		public void Preparedistwidths()
		{
			int thiswidth = 0;
			TableCell currCell = null;
			if (CanResize)
			{
				distwidths.Clear();
				for (int i = 0; i < rows.Count; i++)
					for (int j = 0; j < cols_count; j++)
					{
						currCell = GetCell(i, j);
						if (currCell != null)
						{
							thiswidth = currCell.X + currCell.Width;
							distwidths.Add(thiswidth);
						}
						thiswidth = 0;
					}
				distwidths.Sort();
			}
		}

		/// <summary>
		/// List.Remove deletes the first equal value once per cell, so equal edges belonging to
		/// other rows stay.
		/// </summary>
		public void RemovedistwidthsbyRow(int rowindex)
		{
			int thiswidth = 0;
			TableCell currCell = null;
			if (CanResize)
				for (int j = 0; j < cols_count; j++)
				{
					currCell = GetCell(rowindex, j);
					if (currCell != null)
					{
						thiswidth = currCell.X + currCell.Width;
						distwidths.Remove(thiswidth);
					}
					thiswidth = 0;
				}
		}

		/// <summary>
		/// Re-sorts after adding, because IsInzone's BinarySearch needs sorted input.
		/// </summary>
		public void AdddistwidthsbyRow(int rowindex)
		{
			int thiswidth = 0;
			TableCell currCell = null;

			if (CanResize)
			{
				for (int j = 0; j < cols_count; j++)
				{
					currCell = GetCell(rowindex, j);
					if (currCell != null)
					{
						thiswidth = currCell.X + currCell.Width;
						distwidths.Add(thiswidth);
					}
					thiswidth = 0;
				}
				distwidths.Sort();
			}
		}

		/// <summary>
		/// Returns the stored edge nearest to x within 4 px, checking x, x+1, x-1 and so on, so on
		/// a tie the right side wins; returns -1 if none is close enough. Example: edges {110, 220}
		/// and x = 217 → 220.
		/// </summary>
		public int IsInzone(int x)
		{
			if (distwidths.BinarySearch(x) >= 0) return x;
			if (distwidths.BinarySearch(x + 1) >= 0) return x + 1;
			if (distwidths.BinarySearch(x - 1) >= 0) return x - 1;
			if (distwidths.BinarySearch(x + 2) >= 0) return x + 2;
			if (distwidths.BinarySearch(x - 2) >= 0) return x - 2;
			if (distwidths.BinarySearch(x + 3) >= 0) return x + 3;
			if (distwidths.BinarySearch(x - 3) >= 0) return x - 3;
			if (distwidths.BinarySearch(x + 4) >= 0) return x + 4;
			if (distwidths.BinarySearch(x - 4) >= 0) return x - 4;
			return -1;

		}


		public int getcellrightBorder(TableCell c)
		{
			return c.X + c.Width;
		}

		/// <summary>
		/// Moves the selected cell's right edge to VFixer and shifts the later cells in its row by
		/// the same amount. Example: X 10, Width 100, VFixer 115 → dw 5, so Width becomes 105.
		/// </summary>
		public void FixSeletedCellWidth()
		{
			if (selectedCell != null && VFixer > 0 && !IsShiftPressed)
			{
				int _dw = VFixer - (selectedCell.X + selectedCell.Width);
				selectedCell.Width += _dw;
				int _icelln = selectedCell.ColIndex + 1;
				for (; _icelln < cols_count; _icelln++)
				{
					TableCell cell_n = GetCell(selectedCell.RowIndex, _icelln);
					if (cell_n != null)
					{
						cell_n.X += _dw;
					}
				}
			}
		}

		/// <summary>
		/// DelControl is asked only when a non-null control goes into a cell that has a Tag; if it
		/// refuses, the cell stays unchanged. The cell's Tag is left as it is.
		/// </summary>
		private bool SetControl(Control c, TableCell cel)
		{
			if (cel.Tag != null && c != null)
			{
				if (DelControl != null)
				{
					if (!DelControl(cel)) return false;
				}
			}
			cel.Control = c;
			return true;
		}
		#endregion

		#region public void

		/// <summary>
		/// Возвращает сумму ширин ячеек на указанной строке
		/// </summary>
		/// <param name="index">номер строки</param>
		/// <returns></returns>
		private int GetRowWidth(int index)
		{
			int w = 0;
			for (int i = 0; i < rows[index].Count; i++)
			{
				if (rows[index][i] != null)
					w += rows[index][i].Width;
			}
			return w;
		}

		/// <summary>
		/// Убирает контролл с выделенной ячейки
		/// </summary>
		public void ClearSelectedCell()
		{
			// The cell stays in the grid with its width, so the structure flag is not set.
			if (selectedCell == null)
				return;
			selectedCell.Tag = null;
			selectedCell.Control = null;
			Invalidate();
		}

		public void DeleteSelectedCell(TableCell c)
		{
			if (c == null)
				return;
			// Leaves a null slot: later cells keep their ColIndex, but paint moves them left
			// because a null slot takes no width.
			rows[c.RowIndex][c.ColIndex] = null;
			c.Tag = null;
			c.Control = null;
			Invalidate();
			_HasStructuralChanges = true;
		}

		public void DeleteSelectedCell(int row, int col)
		{
			if (col >= 0 && row >= 0)
			{
				if (rows.Count > row)
				{
					List<TableCell> row_list = rows[row];
					if (row_list.Count > col)
					{
						row_list[col] = null;
						Invalidate();
					}
				}
				// The flag is set whenever the indexes are non-negative, even if nothing was
				// removed.
				_HasStructuralChanges = true;
			}
		}

		public void DeleteSelectedCell()
		{
			DeleteSelectedCell(selectedCell);
		}

		public void AddRows(int count)
		{
			for (int _c = 0; _c < count; _c++)
			{
				List<TableCell> row_list = new List<TableCell>();
				rows.Add(row_list);
				rheights.Add(rowsHeigth);
				for (int cnt = 0; cnt < cols_count; cnt++)
				{
					// Each new row is filled to the current cols_count with its indexes set;
					// Refresh paints straight away.
					TableCell cell = new TableCell {RowIndex = rows.Count - 1, ColIndex = cnt};
					row_list.Add(cell);
				}
			}
			Refresh();
			_HasStructuralChanges = true;
		}

		/// <summary>
		/// добавить строку выше выделенной
		/// </summary>
		public void AddRowBeforeSelected()
		{
			if (selectedCell != null)
			{
				List<TableCell> row_list = new List<TableCell>();
				int rindex = selectedCell.RowIndex;
				for (int cnt = 0; cnt < cols_count; cnt++)
				{
					TableCell cell = new TableCell {RowIndex = rindex, ColIndex = cnt};
					row_list.Add(cell);
				}

				// Cells from the selected row down get their RowIndex raised by one before the
				// insert, so the selected row moves below the new row.
				for (int ri = rindex; ri < rows.Count; ri++)
				{
					for (int ci = 0; ci < cols_count; ci++)
					{
						TableCell cl = GetCell(ri, ci);
						if (cl != null)
						{
							cl.RowIndex = ri + 1;
						}
					}
				}
				rows.Insert(rindex, row_list);
				rheights.Insert(rindex, rowsHeigth);


				Invalidate();
				_HasStructuralChanges = true;
			}
		}
		/// <summary>
		/// добавить строку ниже выделенной
		/// </summary>
		public void AddRowAfterSelected()
		{
			if (selectedCell == null)
				return;
			List<TableCell> row_list = new List<TableCell>();
			// Inserting at rows.Count is allowed, so adding after the last row appends.
			int rindex = selectedCell.RowIndex + 1;
			for (int cnt = 0; cnt < cols_count; cnt++)
			{
				TableCell cell = new TableCell {RowIndex = rindex, ColIndex = cnt};
				row_list.Add(cell);
			}

			for (int ri = rindex; ri < rows.Count; ri++)
			{
				for (int ci = 0; ci < cols_count; ci++)
				{
					TableCell cl = GetCell(ri, ci);
					if (cl != null)
					{
						cl.RowIndex = ri + 1;
					}
				}
			}
			rows.Insert(rindex, row_list);
			rheights.Insert(rindex, rowsHeigth);

			Invalidate();
			_HasStructuralChanges = true;
		}

		/// <summary>
		/// Удаляет выделенную строку
		/// </summary>
		public void DeleteSelectedRow()
		{
			if (selectedCell == null)
				return;
			DeleteRow(selectedCell.RowIndex);
		}

		/// <summary>
		/// Удлиняет таблицу на указанное количество ячеек
		/// </summary>
		/// <param name="count"></param>
		public void AddCols(int count)
		{
			// Pads every row to cols_count + count, which also fills rows that were shorter than
			// cols_count.
			int to_count = cols_count + count;
			for (int cnt = 0; cnt < rows.Count; cnt++)
			{
				AddCols(cnt, to_count);
			}
			Refresh();
			_HasStructuralChanges = true;
		}

		/// <summary>
		/// Удлиняет указанную строку до указанной длины
		/// </summary>
		/// <param name="row">Номер строки</param>
		/// <param name="toCount">Новая длина строки</param>
		private void AddCols(int row, int toCount)
		{
			// Never removes cells; cols_count can only grow here.
			for (int _inner = rows[row].Count; _inner < toCount; _inner++)
			{
				TableCell cell = new TableCell {RowIndex = row, ColIndex = _inner};
				rows[row].Add(cell);
			}
			// Если количество колонок уменьшилось, то ничего не трогаем
			if (toCount > cols_count)
				cols_count = toCount;
		}

		public void AddColBeforeSelected()
		{
			if (selectedCell != null)
			{
				int cindx = selectedCell.ColIndex;
				for (int cnt = 0; cnt < rows.Count; cnt++)
				{
					TableCell cell = new TableCell {RowIndex = cnt, ColIndex = cindx};
					// The new cell takes the selected column's index in every row; the cells after
					// it are renumbered in the next loop.
					rows[cnt].Insert(cindx, cell);
				}
				cols_count++;

				for (int cnt = 0; cnt < rows.Count; cnt++)
				{
					for (int cl = cindx + 1; cl < cols_count; cl++)
					{
						TableCell ce = GetCell(cnt, cl);
						if (ce != null)
						{
							ce.ColIndex = cl;
						}
					}
				}

				Invalidate();
				_HasStructuralChanges = true;
			}
		}

		public void AddColAfterSelected()
		{
			if (selectedCell != null)
			{
				// Same as AddColBeforeSelected, but the new column goes one place to the right of
				// the selection.
				int cindx = selectedCell.ColIndex + 1;
				for (int cnt = 0; cnt < rows.Count; cnt++)
				{
					TableCell cell = new TableCell {RowIndex = cnt, ColIndex = cindx};
					rows[cnt].Insert(cindx, cell);
				}
				cols_count++;
				for (int cnt = 0; cnt < rows.Count; cnt++)
				{
					for (int cl = cindx + 1; cl < cols_count; cl++)
					{
						TableCell ce = GetCell(cnt, cl);
						if (ce != null)
						{
							ce.ColIndex = cl;
						}
					}
				}
				Invalidate();
				_HasStructuralChanges = true;
			}
		}

		/// <summary>
		/// Удаляет выделенную колонку
		/// </summary>
		public void DeleteSelectedCol()
		{
			if (selectedCell == null)
				return;
			DeleteCol(selectedCell.ColIndex);
		}

		/// <summary>
		/// Удаляет колонку с указанным номером
		/// </summary>
		/// <param name="index">Номер</param>
		public void DeleteCol(int index)
		{
			foreach (List<TableCell> row in rows)
			{
				// Rows too short to have this column are skipped, but cols_count still drops by
				// one.
				if (row.Count > index)
					row.RemoveAt(index);
			}
			cols_count--;
			// меняем индексы ячеек
			for (int row = 0; row < rows.Count; row++)
			{
				for (int c = index; c < cols_count; c++)
				{
					TableCell cell = GetCell(row, c);
					if (cell != null)
					{
						cell.ColIndex = c;
					}
				}
			}
			Invalidate();
			_HasStructuralChanges = true;
		}

		/// <summary>
		/// Возвращает ячейку
		/// </summary>
		/// <param name="row">Номар строки</param>
		/// <param name="col">Номер ячейки</param>
		/// <returns></returns>
		public TableCell GetCell(int row, int col)
		{
			try
			{
				// An out-of-range row or column returns null through the caught exception, so
				// callers can loop up to cols_count over short rows.
				return rows[row][col];
			}
			catch
			{
				return null;
			}
		}

		/// <summary>
		/// Возвращает ячейку, добавляя недостающие ячейки при необходимости
		/// </summary>
		/// <param name="row">Номар строки</param>
		/// <param name="col">Номер ячейки</param>
		/// <returns></returns>
		public TableCell GetCellAdd(int row, int col)
		{
			if (row >= rows.Count)
			{
				// Adds rows, then lengthens only the requested row; AddCols raises cols_count but
				// does not pad the other rows. `cols` is the same list object, so the new cells
				// show through it.
				AddRows(row - rows.Count + 1);
			}
			List<TableCell> cols = rows[row];
			if (col >= cols.Count)
			{
				AddCols(row, col + 1);
			}
			return cols[col];
		}

		/// <summary>
		/// Очищает коллекцию
		/// </summary>
		public void Clear()
		{
			// Rows, heights and column count are reset together so they stay consistent.
			rows.Clear();
			rheights.Clear();
			cols_count = 0;
		}
		#endregion
		public int getPercentWidthNoCheck(int w)
		{
			// Example: Width 503 and CellBorder 4 → 499 × 0.907 ≈ 452.6; w = 100 → ceiling of
			// 22.09 = 23.
			return (int)Math.Ceiling((w * 100.0)/((Width - CellBorder)*WidthShrinker));
		}
		public int getPixelWidthNoCheck(int w)
		{
			// Example: the same width with w = 23 → 452.6 × 23 / 100 ≈ 104.1 → 104, truncated.
			return (int)((Width - CellBorder) * WidthShrinker * w/100.0);
		}

		public void DeleteRow(int index)
		{
			DeleteRow(index, true);
		}
		public void DeleteRow(int index, bool delCells)
		{
			// With delCells false, the row is not removed if any of its cells holds a control.
			if (!delCells)
			{
				for (int i = 0; i < rows[index].Count; i++)
				{
					if (rows[index][i] != null && (rows[index][i].Control != null)) return;
				}
			}
			rows.RemoveAt(index);
			// The height entry is removed with its row so that rheights stays aligned; later rows
			// are then renumbered.
			rheights.RemoveAt(index);
			// меняем RowIndex ячеек
			for (int cnt = index; cnt < rows.Count; cnt++)
			{
				for (int cl = 0; cl < cols_count; cl++)
				{
					TableCell ce = GetCell(cnt, cl);
					if (ce != null)
					{
						ce.RowIndex = cnt;
					}
				}
			}
			Invalidate();
			_HasStructuralChanges = true;
		}
		public System.Collections.IList ControlTags
		{
			get
			{
				// A new list is built on each read, in row-major order, holding only non-null
				// tags.
				IList controlTags = new System.Collections.ArrayList();
				for (int i = 0; i < rows.Count; i++)
				{
					for (int j = 0; j < cols_count; j++)
					{
						TableCell cell = GetCell(i, j);
						if (cell != null)
							if (cell.Tag != null) controlTags.Add(cell.Tag);
					}
				}
				return controlTags;
			}
		}

		public List<String> Wrap(string text, int maxLength, Graphics g, Font f)
		{
			// Splits on single spaces, skips empty pieces, and measures each word with its
			// trailing space.
			string[] words = text.Split(' ');
			List<_Word> words_len;

			words_len = new List<_Word>(3);

			for (int i = 0; i < words.Length; i++)
			{
				if (words[i] != "")
				{
					string word = words[i] + " ";
					int len = (int) g.MeasureString(word, f).Width;
					words_len.Add(new _Word(word, len));
				}
			}
			int line_len = 0;
			List<string> lines;
			lines = new List<string>();

			string _line = "";
			for (int i = 0; i < words_len.Count; i++)
			{
				_Word wd = words_len[i];
				line_len += wd.len;

				// Greedy fill: a word joins the line while the running width stays below
				// maxLength, and otherwise starts a new line. Example: maxLength 100 and three
				// words of 40 → 40, then 80, then 120 starts a second line.
				if (line_len < maxLength)
				{
					_line += wd.word;
				}
				else
				{
					lines.Add(_line);
					line_len = (wd.len);
					_line = wd.word;
				}
			}
			// The last line is always added, so empty text gives one empty line.
			lines.Add(_line);
			return lines;
		}
		/// <summary>
		/// Pairs a word with its measured pixel width for Wrap.
		/// </summary>
		private struct _Word
		{
			public readonly int len;
			public readonly string word;

			public _Word(string word, int len):this()
			{
				this.word = word;
				this.len = len;
			}
		}
	}
}
