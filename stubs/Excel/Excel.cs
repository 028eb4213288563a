// Stand-in for Excel, the host program behind Microsoft.Office.Interop.Excel (COM, not to be had here): a plain
// in-memory workbook with only the members ProfileUtility calls (Application, Workbooks.Add, Sheets(i),
// Cells(r, c)[.Value], Range("A1:B2"), Font.Name/Size, ListObjects.Add, SaveAs, Close, Quit).
// SaveAs writes the cells, fonts and tables through ClosedXML, so an export gives a real .xlsx file;
// other file formats (xlExcel8 .xls) cannot be written and throw NotSupportedException.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using ClosedXML.Excel;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlListObjectSourceType { xlSrcExternal = 0, xlSrcRange = 1, xlSrcXml = 2, xlSrcQuery = 3, xlSrcModel = 4 }
    public enum XlYesNoGuess { xlGuess = 0, xlYes = 1, xlNo = 2 }
    public enum XlFileFormat { xlOpenXMLWorkbook = 51, xlExcel8 = 56, xlWorkbookDefault = 51 }

    public class Application
    {
        public Workbooks Workbooks { get; } = new Workbooks();
        /// <summary>
        /// Does nothing here; Excel's Quit shuts the application down.
        /// </summary>
        public void Quit() { }
    }

    public class Workbooks
    {
        private readonly List<Workbook> _items = new List<Workbook>();
        public Workbook Add(object Template = null)
        {
            var workbook = new Workbook();
            _items.Add(workbook);
            return workbook;
        }
    }

    public class Sheets
    {
        internal readonly List<Worksheet> Items = new List<Worksheet>();
        /// <summary>1-based index or sheet name, as in Excel.</summary>
        public object this[object Index] =>
            Index is string name ? Items.First(s => s.Name == name) : Items[Convert.ToInt32(Index) - 1];
    }

    public class Workbook
    {
        public Workbook() { Sheets.Items.Add(new Worksheet { Name = "Sheet1" }); }
        public Sheets Sheets { get; } = new Sheets();

        public void SaveAs(object Filename, object FileFormat = null)
        {
            if (FileFormat != null && Convert.ToInt32(FileFormat) != (int)XlFileFormat.xlOpenXMLWorkbook)
                throw new NotSupportedException($"File format {FileFormat} cannot be written here; save as .xlsx.");
            using (var book = new XLWorkbook())
            {
                foreach (var sheet in Sheets.Items)
                {
                    var ws = book.Worksheets.Add(sheet.Name);
                    foreach (var cell in sheet.CellData)
                    {
                        var c = ws.Cell(cell.Key.Item1, cell.Key.Item2);
                        if (cell.Value.Value != null && !(cell.Value.Value is DBNull)) c.Value = cell.Value.Value;
                        if (cell.Value.FontName != null) c.Style.Font.FontName = cell.Value.FontName;
                        if (cell.Value.FontSize != null) c.Style.Font.FontSize = cell.Value.FontSize.Value;
                    }
                    foreach (var table in sheet.ListObjects.Items)
                        ws.Range(table.Row1, table.Column1, table.Row2, table.Column2).CreateTable();
                }
                book.SaveAs(Convert.ToString(Filename));
            }
        }

        /// <summary>
        /// Does nothing here, whatever SaveChanges says; Excel's Close closes the workbook and,
        /// with SaveChanges true, saves it first.
        /// </summary>
        public void Close(object SaveChanges = null) { }
    }

    internal class CellData
    {
        public object Value;
        public string FontName;
        public double? FontSize;
    }

    public class Worksheet
    {
        internal readonly Dictionary<Tuple<int, int>, CellData> CellData = new Dictionary<Tuple<int, int>, CellData>();
        public Worksheet() { Cells = new Range(this, 1, 1, 1048576, 16384); }
        public string Name { get; set; }
        public Range Cells { get; }
        public ListObjects ListObjects { get; } = new ListObjects();

        public Range Range(object Cell1, object Cell2 = null)
        {
            var parts = Convert.ToString(Cell1).Split(':');
            var first = ParseAddress(parts[0]);
            var last = ParseAddress(Cell2 != null ? Convert.ToString(Cell2) : parts.Last());
            return new Range(this, first.Item1, first.Item2, last.Item1, last.Item2);
        }

        internal CellData Cell(int row, int column)
        {
            var key = Tuple.Create(row, column);
            if (!CellData.TryGetValue(key, out var data)) CellData[key] = data = new CellData();
            return data;
        }

        private static Tuple<int, int> ParseAddress(string address)
        {
            var m = Regex.Match(address.Replace("$", "").Trim(), "^([A-Za-z]+)([0-9]+)$");
            if (!m.Success) throw new ArgumentException($"Bad cell address '{address}'.");
            var column = m.Groups[1].Value.ToUpperInvariant().Aggregate(0, (n, ch) => n * 26 + ch - 'A' + 1);
            return Tuple.Create(int.Parse(m.Groups[2].Value), column);
        }
    }

    public class Range
    {
        internal readonly Worksheet Sheet;
        internal readonly int Row1, Column1, Row2, Column2;

        internal Range(Worksheet sheet, int row1, int column1, int row2, int column2)
        {
            Sheet = sheet; Row1 = row1; Column1 = column1; Row2 = row2; Column2 = column2;
            Font = new Font(this);
        }

        /// <summary>Cells(row, column): the cell relative to this range; setting it sets the cell's value.</summary>
        public object this[object RowIndex, object ColumnIndex]
        {
            get => new Range(Sheet, Row1 + Convert.ToInt32(RowIndex) - 1, Column1 + Convert.ToInt32(ColumnIndex) - 1,
                             Row1 + Convert.ToInt32(RowIndex) - 1, Column1 + Convert.ToInt32(ColumnIndex) - 1);
            set => ((Range)this[RowIndex, ColumnIndex]).Value = value is Range r ? r.Value : value;
        }

        public object Value
        {
            // Gives only the top-left cell's value, or null when that cell was never touched, even
            // for a range of several cells; Excel returns a two-dimensional array for such a
            // range.
            get => Sheet.CellData.TryGetValue(Tuple.Create(Row1, Column1), out var d) ? d.Value : null;
            set { foreach (var d in EachCell()) d.Value = value; }
        }

        public Font Font { get; }

        internal IEnumerable<CellData> EachCell()
        {
            for (var r = Row1; r <= Row2; r++)
                for (var c = Column1; c <= Column2; c++)
                    yield return Sheet.Cell(r, c);
        }
    }

    public class Font
    {
        private readonly Range _range;
        internal Font(Range range) { _range = range; }
        public object Name
        {
            get => _range.Sheet.Cell(_range.Row1, _range.Column1).FontName;
            set { foreach (var d in _range.EachCell()) d.FontName = Convert.ToString(value); }
        }
        public object Size
        {
            get => _range.Sheet.Cell(_range.Row1, _range.Column1).FontSize;
            set { foreach (var d in _range.EachCell()) d.FontSize = Convert.ToDouble(value); }
        }
    }

    public class ListObject
    {
        internal int Row1, Column1, Row2, Column2;
    }

    public class ListObjects
    {
        internal readonly List<ListObject> Items = new List<ListObject>();
        /// <summary>A table over Source; its first row holds the headers.</summary>
        public ListObject Add(XlListObjectSourceType SourceType = XlListObjectSourceType.xlSrcRange, object Source = null,
                              object LinkSource = null, XlYesNoGuess XlListObjectHasHeaders = XlYesNoGuess.xlGuess, object Destination = null)
        {
            // Only Source is used: SourceType, LinkSource, XlListObjectHasHeaders and Destination
            // are ignored, whereas Excel takes them into account.
            var range = (Range)Source;
            var table = new ListObject { Row1 = range.Row1, Column1 = range.Column1, Row2 = range.Row2, Column2 = range.Column2 };
            Items.Add(table);
            return table;
        }
    }
}
