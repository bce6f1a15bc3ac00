/*
 * Models the content of an overview as a tree of items: an abstract base, a captioned value with
 * an optional unit, a line of info text with a small flag, and a titled block with a column count
 * and a new-column flag that holds other items, including nested blocks. Each item's data is set
 * only in its constructor, but a block's child list keeps growing through AddItem and AddRange;
 * readers take children by index or by enumerator in insertion order.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace Galnelio.Wirtschaftlichkeit.Overview
{
	public abstract class OverviewItem
	{
		protected OverviewItem() { }
	}

	public class OverviewValue : OverviewItem
	{
		private string caption;
		private string val;
		private string unit;

		public string Caption { get { return caption; } }
		public string Val { get { return val; } }
		public string Unit { get { return unit; } }

		/// <summary>
		/// The unit defaults to an empty string, not null.
		/// </summary>
		public OverviewValue(string caption, string val) : this(caption, val, string.Empty) { }

		public OverviewValue(string caption, string val, string unit)
		{
			this.caption = caption;
			this.val = val;
			this.unit = unit;
		}
	}

	public class OverviewInfo : OverviewItem
	{
		private bool small;
		private string info;

		public bool Small { get { return small; } }
		public string Info { get { return info; } }

		/// <summary>
		/// The small flag defaults to false.
		/// </summary>
		public OverviewInfo(string info) : this(info, false) { }

		public OverviewInfo(string info, bool small)
		{
			this.info = info;
			this.small = small;
		}
	}

	public class OverviewBlock : OverviewItem
	{
		private int columns;
		private bool newColumn;
		private string title;
		private ArrayList items;

		public bool NewColumn { get { return this.newColumn; } }
		public int Columns { get { return this.columns; } }
		public string Title { get { return this.title; } }
		public int ItemCount { get { return this.items.Count; } }

		/// <summary>
		/// Chains to newColumn true with one column.
		/// </summary>
		public OverviewBlock(string title) : this(title, true) { }

		public OverviewBlock(string title, bool newColumn) : this(title, newColumn, 1) { }

		/// <summary>
		/// The int overload keeps newColumn true.
		/// </summary>
		public OverviewBlock(string title, int columns) : this(title, true, columns) { }

		private OverviewBlock(string title, bool newColumn, int columns)
		{
			this.title = title;
			this.newColumn = newColumn;
			this.columns = columns;
			this.items = new ArrayList();
		}

		public void AddItem(OverviewItem item) { this.items.Add(item); }

		/// <summary>
		/// Copies the values one by one, keeping their order and appending after existing items.
		/// </summary>
		public void AddRange(List<OverviewValue> items)
		{
			for(int i = 0; i < items.Count; i++)
				this.items.Add(items[i]);
		}

		/// <summary>
		/// An out-of-range index gives null instead of an exception; with three items, index 3 or
		/// -1 returns null.
		/// </summary>
		public OverviewItem GetItem(int index)
		{
			if(this.items != null && index >= 0 && index < this.items.Count)
			{
				return (OverviewItem)this.items[index];
			}
			else
			{
				return null;
			}
		}

		/// <summary>
		/// The enumerator walks the live ArrayList, so adding items mid-loop makes the next
		/// MoveNext throw InvalidOperationException.
		/// </summary>
		public IEnumerator GetItems() { return this.items.GetEnumerator(); }
	}
}
