// Stands in for the Infragistics control library (Infragistics.Win.UltraWinGrid.ExcelExport): writes a grid's rows and visible columns to an .xls workbook with NPOI.
using System;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace Infragistics.Win.UltraWinGrid.ExcelExport
{
    public class UltraGridExcelExporter : Component
    {
        public UltraGridExcelExporter() { }
        public UltraGridExcelExporter(IContainer container) { if (container != null) container.Add(this); }

        /// <summary>One sheet: the root band's captions, then each row (filtered-out rows left out) with its
        /// child rows below it, each child band under its own caption line and indented one column.</summary>
        public void Export(UltraGrid grid, string fileName)
        {
            // Export returns nothing here and raises no events. The library's Export returns the
            // workbook it wrote and raises exporting events for rows and cells.
            var wb = new HSSFWorkbook();
            var sheet = wb.CreateSheet("Sheet1");
            var bold = wb.CreateCellStyle(); var font = wb.CreateFont(); font.IsBold = true; bold.SetFont(font);
            var date = wb.CreateCellStyle(); date.DataFormat = wb.CreateDataFormat().GetFormat("m/d/yyyy");
            int next = 0;
            Action<UltraGridBand, int> header = (band, depth) =>
            {
                var row = sheet.CreateRow(next++); int i = depth;
                foreach (var col in band.Visible())
                {
                    var cell = row.CreateCell(i++); cell.SetCellValue(col.Header.Caption); cell.CellStyle = bold;
                    if (depth == 0 && col.Width > 0) sheet.SetColumnWidth(i - 1, Math.Min(255 * 256, col.Width * 37));
                }
            };
            Action<RowsCollection, int> rows = null;
            rows = (rc, depth) =>
            {
                foreach (var r in rc.list.Where(x => !x.FilteredOut))
                {
                    var row = sheet.CreateRow(next++); int i = depth;
                    foreach (var col in r.Band.Visible()) Write(row.CreateCell(i++), r.Cells.Get(col), date);
                    foreach (var sub in r.children.Where(x => x.Count > 0)) { header(sub.Band, depth + 1); rows(sub, depth + 1); }
                }
            };
            var layout = grid.DisplayLayout;
            if (layout.Bands.Count > 0) { header(layout.Bands[0], 0); rows(layout.Rows, 0); }
            if (Path.DirectorySeparatorChar != '\\') fileName = fileName.Replace('\\', Path.DirectorySeparatorChar);
            using (var fs = new FileStream(fileName, FileMode.Create, FileAccess.Write)) wb.Write(fs);
        }

        static void Write(ICell cell, UltraGridCell c, ICellStyle date)
        {
            object v = c.Value;
            if (v == null || v is DBNull || v is Image) return;
            if (c.Values != null) cell.SetCellValue(c.Text);
            else if (v is bool) cell.SetCellValue((bool)v);
            else if (v is DateTime) { cell.SetCellValue((DateTime)v); cell.CellStyle = date; }
            else if (v is IConvertible && !(v is string) && !(v is char)) cell.SetCellValue(Convert.ToDouble(v));
            else cell.SetCellValue(c.Text);
        }
    }
}
