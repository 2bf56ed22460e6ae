// Stand-in for SteepValley.Windows.Forms.XPListView, XPListViewItem and ExtendedView (the SteepValley
// library is not served by any registry): a list view that shows its rows in each view, tiles with
// chosen columns under the first one, styles whole columns and groups its rows by a column's text.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace SteepValley.Windows.Forms
{
	/// <summary>The ways an XPListView shows its rows.</summary>
	public enum ExtendedView
	{
		Icon,
		SmallIcon,
		List,
		Details,
		Tile
	}

	/// <summary>A row: its column texts and the index of its image.</summary>
	public class XPListViewItem : ListViewItem
	{
		public XPListViewItem(string[] items, int imageIndex) : base(items, imageIndex)
		{
		}
	}

	public class XPListView : ListView
	{
		private class ColumnStyle
		{
			public Font Font;
			public Color ForeColor, BackColor;
		}

		private ExtendedView view = ExtendedView.Icon;
		private int[] tileColumns = new int[0];
		private readonly Dictionary<int, ColumnStyle> columnStyles = new Dictionary<int, ColumnStyle>();

		/// <summary>The view the rows are shown in.</summary>
		public new ExtendedView View
		{
			get { return view; }
			set
			{
				view = value;
				// Tiles are drawn here, so that they show the chosen columns with their styles.
				OwnerDraw = value == ExtendedView.Tile;
				if (value == ExtendedView.Tile)
					TileSize = new Size(240, Math.Max(LargeImageList != null ? LargeImageList.ImageSize.Height : 32, (tileColumns.Length + 1) * (Font.Height + 4)) + 4);
				switch (value)
				{
					case ExtendedView.Icon: base.View = System.Windows.Forms.View.LargeIcon; break;
					case ExtendedView.SmallIcon: base.View = System.Windows.Forms.View.SmallIcon; break;
					case ExtendedView.List: base.View = System.Windows.Forms.View.List; break;
					case ExtendedView.Details: base.View = System.Windows.Forms.View.Details; break;
					case ExtendedView.Tile: base.View = System.Windows.Forms.View.Tile; break;
				}
				Refresh();
			}
		}

		/// <summary>The columns shown, one a line, under the first column's text in the Tile view.</summary>
		public int[] TileColumns
		{
			get { return tileColumns; }
			set { tileColumns = value ?? new int[0]; Invalidate(); }
		}

		/// <summary>Gives a column its own font and colours in every row.</summary>
		public void SetColumnStyle(int column, Font font, Color foreColor, Color backColor)
		{
			columnStyles[column] = new ColumnStyle { Font = font, ForeColor = foreColor, BackColor = backColor };
			ApplyColumnStyles();
		}

		/// <summary>Gives a column back the list's own font and colours.</summary>
		public void ResetColumnStyle(int column)
		{
			columnStyles.Remove(column);
			foreach (ListViewItem item in Items)
				if (column < item.SubItems.Count)
				{
					item.SubItems[column].Font = item.Font;
					item.SubItems[column].ForeColor = item.ForeColor;
					item.SubItems[column].BackColor = item.BackColor;
				}
			Invalidate();
		}

		private void ApplyColumnStyles()
		{
			foreach (ListViewItem item in Items)
			{
				item.UseItemStyleForSubItems = false;
				foreach (KeyValuePair<int, ColumnStyle> cs in columnStyles)
					if (cs.Key < item.SubItems.Count)
					{
						item.SubItems[cs.Key].Font = cs.Value.Font;
						item.SubItems[cs.Key].ForeColor = cs.Value.ForeColor;
						item.SubItems[cs.Key].BackColor = cs.Value.BackColor;
					}
			}
			Invalidate();
		}

		/// <summary>Puts the rows into one group for each text found in the column, in alphabetical order.</summary>
		public void AutoGroupByColumn(int column)
		{
			BeginUpdate();
			foreach (ListViewItem item in Items) item.Group = null;
			Groups.Clear();
			SortedDictionary<string, ListViewGroup> groups = new SortedDictionary<string, ListViewGroup>(StringComparer.CurrentCultureIgnoreCase);
			foreach (ListViewItem item in Items)
			{
				string key = ColumnText(item, column);
				if (!groups.ContainsKey(key)) groups.Add(key, new ListViewGroup(key, key));
			}
			// The groups join the list before the rows join them.
			foreach (ListViewGroup g in groups.Values) Groups.Add(g);
			foreach (ListViewItem item in Items) item.Group = groups[ColumnText(item, column)];
			EndUpdate();
		}

		private static string ColumnText(ListViewItem item, int column)
		{
			return column < item.SubItems.Count ? item.SubItems[column].Text : "";
		}

		/// <summary>Orders the rows by the text of their first column.</summary>
		public new void Sort()
		{
			ListViewItemSorter = new TextComparer();
			ListViewItemSorter = null;
		}

		private class TextComparer : IComparer
		{
			public int Compare(object x, object y)
			{
				return string.Compare(((ListViewItem)x).Text, ((ListViewItem)y).Text, StringComparison.CurrentCultureIgnoreCase);
			}
		}

		/// <summary>Draws a tile: the large image, then the first column and each of TileColumns, one a line.</summary>
		protected override void OnDrawItem(DrawListViewItemEventArgs e)
		{
			Graphics g = e.Graphics;
			// Under Mono e.Bounds can be narrower than the tile, which is TileSize wide.
			Rectangle r = new Rectangle(e.Bounds.X, e.Bounds.Y, Math.Max(e.Bounds.Width, TileSize.Width), Math.Max(e.Bounds.Height, TileSize.Height));
			System.Drawing.Drawing2D.GraphicsState state = g.Save();
			g.SetClip(r);
			bool selected = e.Item.Selected;
			if (selected)
				g.FillRectangle(SystemBrushes.Highlight, r);
			int x = r.X + 2;
			if (LargeImageList != null && e.Item.ImageIndex >= 0 && e.Item.ImageIndex < LargeImageList.Images.Count)
			{
				Size s = LargeImageList.ImageSize;
				LargeImageList.Draw(g, x, r.Y + (r.Height - s.Height) / 2, e.Item.ImageIndex);
				x += s.Width + 4;
			}
			List<int> columns = new List<int>();
			columns.Add(0);
			columns.AddRange(tileColumns);
			int y = r.Y + 2;
			foreach (int c in columns)
			{
				if (c >= e.Item.SubItems.Count) continue;
				ColumnStyle cs;
				columnStyles.TryGetValue(c, out cs);
				Font font = cs != null && cs.Font != null ? cs.Font : Font;
				Color color = selected ? SystemColors.HighlightText : cs != null ? cs.ForeColor : c == 0 ? ForeColor : SystemColors.GrayText;
				Rectangle line = new Rectangle(x, y, Math.Max(0, r.Right - x), font.Height);
				if (cs != null && !selected)
					using (Brush b = new SolidBrush(cs.BackColor)) g.FillRectangle(b, line);
				TextRenderer.DrawText(g, e.Item.SubItems[c].Text, font, line, color, TextFormatFlags.Left | TextFormatFlags.SingleLine | TextFormatFlags.EndEllipsis);
				y += font.Height + 2;
			}
			if (e.Item.Focused && selected)
				ControlPaint.DrawFocusRectangle(g, r);
			g.Restore(state);
		}
	}
}
