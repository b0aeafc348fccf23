// Stand-in for Excel's object model (Microsoft.Office.Interop.Excel), as 004_esExcel and
// 016_VeldaTixOfficeAddIn call it: an application with workbooks of worksheets holding cells,
// shapes, charts and OLE objects. No Excel here; a host's example fills the workbook.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using Microsoft.Office.Core;
using Microsoft.VisualBasic;

namespace Microsoft.Office.Interop.Excel
{
    /// <summary>Where Application gets its Application property (a type cannot have a member of its own name).</summary>
    public abstract class _Application
    {
        /// <summary>
        /// Holds Excel's object tree in memory. An Application owns its workbooks, each workbook
        /// keeps a list of worksheets and a list of chart sheets, and each worksheet stores only
        /// the cells that have been touched, keyed by row and column from 1, together with the
        /// numbers of its hidden rows and columns. Range objects are views over a sheet that read
        /// and write those cells. A new Application registers itself, so GetObject can find it.
        /// </summary>
        public Application Application { get { return (Application)this; } }
    }

    public class Application : _Application
    {
        public Application()
        {
            Workbooks = new Workbooks(this);
            RunningHosts.Register("Excel.Application", this);
        }

        public Workbooks Workbooks { get; }
        public Workbook ActiveWorkbook { get; internal set; }
        public bool DisplayAlerts { get; set; } = true;
        public object StatusBar { get; set; }

        /// <summary>The chart sheets of the active workbook.</summary>
        public Sheets Charts
        {
            get { return ActiveWorkbook == null ? new Sheets(null, new List<object>()) : ActiveWorkbook.Charts; }
        }
    }

    public class Workbooks : IEnumerable
    {
        readonly Application application;
        readonly List<Workbook> all = new List<Workbook>();

        internal Workbooks(Application application)
        {
            this.application = application;
        }

        public int Count { get { return all.Count; } }

        /// <summary>A new workbook of one worksheet, Sheet1, made the active one.</summary>
        public Workbook Add()
        {
            var book = new Workbook(application, "Book" + (all.Count + 1));
            all.Add(book);
            application.ActiveWorkbook = book;
            return book;
        }

        public IEnumerator GetEnumerator()
        {
            return all.GetEnumerator();
        }
    }

    public class Workbook
    {
        internal readonly List<object> sheets = new List<object>();
        internal readonly List<object> charts = new List<object>();

        internal Workbook(Application application, string name)
        {
            Application = application;
            Name = name;
            // Excel gives an unsaved workbook a FullName of just its name, as Book1; here it gets
            // a path-like name ending in .xlsx.
            FullName = "/" + name + ".xlsx";
            var first = new Worksheet(this) { Name = "Sheet1" };
            sheets.Add(first);
            ActiveSheet = first;
        }

        public Application Application { get; }
        public string Name { get; set; }
        public string FullName { get; set; }
        public bool ProtectStructure { get; set; }
        public Worksheet ActiveSheet { get; internal set; }
        public Sheets Sheets { get { return new Sheets(this, sheets); } }
        public Sheets Worksheets { get { return new Sheets(this, sheets); } }
        public Sheets Charts { get { return new Sheets(this, charts); } }
    }

    /// <summary>Sheets or charts of a workbook, from 1, by position or by name.</summary>
    public class Sheets : IEnumerable
    {
        readonly Workbook book;
        readonly List<object> all;

        internal Sheets(Workbook book, List<object> all)
        {
            this.book = book;
            this.all = all;
        }

        public int Count { get { return all.Count; } }

        [System.Runtime.CompilerServices.IndexerName("_Default")]
        public object this[object Index] { get { return Item(Index); } }

        public object Item(object Index)
        {
            string name = Index as string;
            if (name != null)
            {
                object found = all.FirstOrDefault(s => string.Equals((s as Worksheet)?.Name ?? (s as Chart)?.Name, name, StringComparison.OrdinalIgnoreCase));
                if (found == null)
                    throw new ArgumentException("No sheet " + name);
                return found;
            }
            return all[Convert.ToInt32(Index) - 1];
        }

        /// <summary>A new worksheet, after the one given (at the end when none), made active.</summary>
        public Worksheet Add(object Before = null, object After = null)
        {
            var sheet = new Worksheet(book) { Name = "Sheet" + (book.sheets.Count + 1) };
            int at = After != null ? all.IndexOf(After) + 1 : Before != null ? all.IndexOf(Before) : all.Count;
            all.Insert(Math.Max(0, at), sheet);
            book.ActiveSheet = sheet;
            return sheet;
        }

        public IEnumerator GetEnumerator()
        {
            return all.ToList().GetEnumerator();
        }
    }

    public class Worksheet
    {
        readonly Workbook book;
        internal readonly Dictionary<Tuple<int, int>, Cell> cells = new Dictionary<Tuple<int, int>, Cell>();
        internal readonly HashSet<int> hiddenRows = new HashSet<int>(), hiddenColumns = new HashSet<int>();

        internal Worksheet(Workbook book)
        {
            this.book = book;
            Shapes = new Shapes();
            OLEObjects = new OLEObjects(this);
        }

        public string Name { get; set; }
        public XlSheetVisibility Visible { get; set; } = XlSheetVisibility.xlSheetVisible;
        public bool ProtectDrawingObjects { get; set; }
        public int Index { get { return book.sheets.IndexOf(this) + 1; } }
        public Workbook Parent { get { return book; } }
        public Shapes Shapes { get; }
        public OLEObjects OLEObjects { get; }

        public void Activate()
        {
            book.ActiveSheet = this;
        }

        public void Delete()
        {
            // Unlike Excel, this deletes without asking even when DisplayAlerts is true. It also
            // lets the last sheet go, which leaves ActiveSheet null.
            book.sheets.Remove(this);
            if (book.ActiveSheet == this)
                book.ActiveSheet = (Worksheet)book.sheets.FirstOrDefault();
        }

        /// <summary>The cell at row and column, from 1.</summary>
        public Range Cells(int RowIndex, int ColumnIndex)
        {
            return new Range(this, RowIndex, ColumnIndex, RowIndex, ColumnIndex);
        }

        /// <summary>From the first to the last row and column that hold anything (A1 when none).</summary>
        public Range UsedRange
        {
            get
            {
                // Only cells with a non-empty Formula count here; Excel's used range also takes in
                // cells that are only formatted.
                var used = cells.Where(c => !string.IsNullOrEmpty(c.Value.Formula)).Select(c => c.Key).ToList();
                if (used.Count == 0)
                    return Cells(1, 1);
                return new Range(this, used.Min(c => c.Item1), used.Min(c => c.Item2), used.Max(c => c.Item1), used.Max(c => c.Item2));
            }
        }

        /// <summary>The embedded charts: none in a workbook made here.</summary>
        public ChartObject ChartObjects(object Index)
        {
            // Every index throws an ArgumentException here, where Excel returns the embedded chart
            // of that index or name.
            throw new ArgumentException("No chart " + Index);
        }

        internal Cell At(int row, int column)
        {
            Cell cell;
            var key = Tuple.Create(row, column);
            if (!cells.TryGetValue(key, out cell))
                cells[key] = cell = new Cell();
            return cell;
        }
    }

    public enum XlSheetVisibility
    {
        xlSheetVisible = -1,
        xlSheetHidden = 0,
        xlSheetVeryHidden = 2,
    }

    internal class Cell
    {
        public string Formula = "";
        public double InteriorColor = 16777215, FontColor;
    }

    /// <summary>A block of cells, from its top-left row and column to its bottom-right ones.</summary>
    public class Range
    {
        readonly Worksheet sheet;
        readonly int top, left, bottom, right;

        internal Range(Worksheet sheet, int top, int left, int bottom, int right)
        {
            this.sheet = sheet;
            this.top = top;
            this.left = left;
            this.bottom = bottom;
            this.right = right;
        }

        Cell First { get { return sheet.At(top, left); } }

        public int Row { get { return top; } }
        public int Column { get { return left; } }

        /// <summary>How many rows (of Rows), columns (of Columns) or cells.</summary>
        public int Count
        {
            get { return rows ? bottom - top + 1 : columns ? right - left + 1 : (bottom - top + 1) * (right - left + 1); }
        }

        /// <summary>What the first cell holds: a value, or a formula, as typed.</summary>
        public string Formula
        {
            get { return First.Formula; }
            // Only the first cell is written, where Excel sets the formula of every cell in the
            // range.
            set { First.Formula = value ?? ""; }
        }

        /// <summary>What the first cell shows (no formulas are worked out here).</summary>
        public string Text { get { return First.Formula; } }

        public Range Rows { get { return new Range(sheet, top, left, bottom, right) { rows = true }; } }
        public Range Columns { get { return new Range(sheet, top, left, bottom, right) { columns = true }; } }
        bool rows, columns;

        /// <summary>Whether the rows (of Rows) or columns (of Columns) are all hidden.</summary>
        public bool Hidden
        {
            get
            {
                return rows ? Enumerable.Range(top, bottom - top + 1).All(sheet.hiddenRows.Contains)
                    : Enumerable.Range(left, right - left + 1).All(sheet.hiddenColumns.Contains);
            }
            set
            {
                foreach (int i in rows ? Enumerable.Range(top, bottom - top + 1) : Enumerable.Range(left, right - left + 1))
                    if (value) (rows ? sheet.hiddenRows : sheet.hiddenColumns).Add(i);
                    else (rows ? sheet.hiddenRows : sheet.hiddenColumns).Remove(i);
            }
        }

        /// <summary>The cell at row and column counted from this block's top-left.</summary>
        public Range this[int RowIndex, int ColumnIndex]
        {
            get { return Cells(RowIndex, ColumnIndex); }
        }

        public Range Cells(int RowIndex, int ColumnIndex)
        {
            int row = top + RowIndex - 1, column = left + ColumnIndex - 1;
            return new Range(sheet, row, column, row, column);
        }

        /// <summary>
        /// Interior and Font act on the first cell only, where Excel colours every cell of the
        /// range.
        /// </summary>
        public Interior Interior { get { return new Interior(First); } }
        public Font Font { get { return new Font(First); } }
    }

    public class Interior
    {
        readonly Cell cell;

        internal Interior(Cell cell)
        {
            this.cell = cell;
        }

        public object Color
        {
            get { return cell.InteriorColor; }
            set { cell.InteriorColor = Convert.ToDouble(value); }
        }
    }

    public class Font
    {
        readonly Cell cell;

        internal Font(Cell cell)
        {
            this.cell = cell;
        }

        public object Color
        {
            get { return cell.FontColor; }
            set { cell.FontColor = Convert.ToDouble(value); }
        }
    }

    public class Shapes : IEnumerable
    {
        internal readonly List<Shape> all = new List<Shape>();

        public int Count { get { return all.Count; } }

        public Shape Item(object Index)
        {
            string name = Index as string;
            return name != null ? all.First(s => s.Name == name) : all[Convert.ToInt32(Index) - 1];
        }

        public IEnumerator GetEnumerator()
        {
            return all.GetEnumerator();
        }
    }

    public class Shape
    {
        public string Name { get; set; }
        public MsoShapeType Type { get; set; }
        public float Left { get; set; }
        public float Top { get; set; }
        public MsoTriState Connector { get; set; }
        public FillFormat Fill { get; } = new FillFormat();
        public TextEffectFormat TextEffect { get; } = new TextEffectFormat();
        public TextFrame TextFrame { get; } = new TextFrame();
    }

    public class FillFormat
    {
        public ColorFormat ForeColor { get; } = new ColorFormat();
        public ColorFormat BackColor { get; } = new ColorFormat();
    }

    public class ColorFormat
    {
        public int RGB { get; set; }
    }

    public class TextEffectFormat
    {
        public string Text { get; set; } = "";
    }

    public class TextFrame
    {
        readonly Characters characters = new Characters();

        public Characters Characters(object Start = null, object Length = null)
        {
            // Start and Length are ignored and the one shared Characters is returned, unlike
            // Excel, which gives that slice of the text.
            return characters;
        }
    }

    public class Characters
    {
        public string Text { get; set; } = "";
    }

    /// <summary>A sheet's OLE objects; Add embeds a control of the class named.</summary>
    public class OLEObjects
    {
        readonly Worksheet sheet;
        readonly List<OLEObject> all = new List<OLEObject>();

        public int Count { get { return all.Count; } }

        /// <summary>The embedded object at that position, from 1 (what the host clicks on).</summary>
        public OLEObject Item(int Index)
        {
            return all[Index - 1];
        }

        internal OLEObjects(Worksheet sheet)
        {
            this.sheet = sheet;
        }

        public OLEObject Add(object ClassType = null, object Filename = null, object Link = null, object DisplayAsIcon = null)
        {
            object control = Interaction.CreateObject((string)ClassType);
            var embedded = control as global::Office.IEmbedded;
            if (embedded != null)
                embedded.Container = sheet.Parent;
            int n = sheet.Shapes.all.Count(s => s.Type == MsoShapeType.msoOLEControlObject) + 1;
            var shape = new Shape { Name = ((string)ClassType).Split('.').Last() + n, Type = MsoShapeType.msoOLEControlObject };
            sheet.Shapes.all.Add(shape);
            all.Add(new OLEObject(control, shape));
            return all.Last();
        }
    }

    public class OLEObject
    {
        readonly Shape shape;

        internal OLEObject(object control, Shape shape)
        {
            Object = control;
            this.shape = shape;
        }

        public object Object { get; }
        public string Name { get { return shape.Name; } }
        public bool Selected { get; private set; }

        public void Select()
        {
            Selected = true;
        }
    }

    public class ChartObject
    {
        public Chart Chart { get; set; }
    }

    public class Chart
    {
        public string Name { get; set; }
        public int ChartType { get; set; }
        public int SubType { get; set; }
        public bool HasTitle { get; set; }
        public ChartTitle ChartTitle { get; } = new ChartTitle();
        public SeriesCollection SeriesCollection { get; } = new SeriesCollection();
    }

    public class ChartTitle
    {
        public string Text { get; set; }
    }

    public class SeriesCollection
    {
        internal readonly List<Series> all = new List<Series>();

        public int Count { get { return all.Count; } }

        public Series Item(object Index)
        {
            return all[Convert.ToInt32(Index) - 1];
        }
    }

    public class Series
    {
        /// <summary>The values, from 1, as Excel gives them.</summary>
        public object Values { get; set; }
    }
}
