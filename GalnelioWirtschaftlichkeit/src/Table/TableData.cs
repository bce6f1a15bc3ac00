/*
 * Describes a table as a grid of cells fetched by row and column, with counts of fixed leading
 * rows and columns. Each CellData carries a cell kind, a value kind, a caption flag, and text in
 * str or a number in val, while CellStyle groups the GDI+ drawing objects for a cell.
 */
using System;
using System.Drawing;
using Galnelio.Wirtschaftlichkeit.Controls;
using Galnelio.Helper;

namespace Galnelio.Wirtschaftlichkeit.Table {
    public interface ITableData {
        string Title { get; }
        string Info { get; }
        string InfoWithEEGInfo { get; }
        int Rows { get; }
        int Columns { get; }
        int FixColumns { get; }
        int FixRows { get; }
        CellData GetCellData(int row, int column);
    }

    #region CellData
    public enum CellType {
        Empty,
        Info,
        Heading,
        Positive,
        Negative,
        PosNeg,
        Sum
    }

    /// <summary>
    /// Inside this namespace this enum hides System.ValueType, so code here that means the runtime
    /// type has to write System.ValueType in full.
    /// </summary>
    public enum ValueType {
        Currency,
        String,
        Value
    }

    public struct CellData {
        public CellType cellType;
        public ValueType valueType;
        public bool caption;
        public string str;
        public decimal val;
    }

    /// <summary>
    /// Font, Brush and StringFormat are disposable; copying this struct copies only the references,
    /// so disposing the objects through one copy affects every copy.
    /// </summary>
    public struct CellStyle {
        public Font font;
        public Brush dataBrush;
        public Brush backBrush;
        public StringFormat format;
    }

    /// <summary>
    /// Tabellen-Overlay- Farben
    /// </summary>
    public enum TableColor {
        Blue,
        Orange,
        Purple,
        Gray,
        BlueGray
    }
    #endregion
}
