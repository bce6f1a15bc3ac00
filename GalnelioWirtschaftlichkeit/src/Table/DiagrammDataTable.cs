/*
 * Adapts diagram data to a table view: block series fill the first rows, line series follow them,
 * one column per x value, and every cell is typed as currency.
 */
using System;
using Galnelio.Wirtschaftlichkeit.Diagram;

namespace Galnelio.Wirtschaftlichkeit.Table
{
    public class DiagrammDataTable : ITableData
    {
		private IDiagramData data;
		public DiagrammDataTable(IDiagramData data)
		{
			this.data = data;
		}

		public IDiagramData DiagramData
		{
			get { return data; }
			set { data = value; }
		}

		/// <summary>
		/// Columns map one to one onto x indices.
		/// </summary>
		private int GetXValue(int column)
		{
			return column;
		}

		#region ITableData Members

		public string Title
		{
			get { return data.Title; }
		}
		public string Info
		{
			get { return ""; }
		}
		public string InfoWithEEGInfo
		{
			get { return ""; }
		}
		public int Rows
		{
			get { return data.BlockCount + data.LineCount; }
		}

		public int Columns
		{
			get { return data.XCount; }
		}

		public int FixRows
		{
			get { return 1; }
		}

		public int FixColumns
		{
			get { return 1; }
		}

		public CellData GetCellData(int row, int column)
		{
			CellData val = new CellData();
			val.valueType = ValueType.Currency;
			if (row < data.BlockCount + data.LineCount)
			{
				int x = GetXValue(column);
				if ((0 <= row) && (row < data.BlockCount))
				{
					val.val = data.GetBlockData(row, x);
				}
				else
					if ((data.BlockCount <= row) && (row < data.LineCount + data.BlockCount))
					{
						val.val = data.GetLineData(row - data.BlockCount, x);
					}
			}
			return val;
		}
		#endregion

    }

}
