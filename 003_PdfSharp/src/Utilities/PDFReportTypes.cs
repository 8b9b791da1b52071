namespace Utilities
{
    /// <summary>
    /// Zero-based cell position in a report table. FRowIndex is moved on when a list fills
    /// several rows from one template element.
    /// </summary>
    public class CellData
    {
        public int FColIndex { get; set; }
        public int FRowIndex { get; set; }

        public CellData(int iCol, int iRow)
        {
            FColIndex = iCol;
            FRowIndex = iRow;
        }
    }

    /// <summary>
    /// Vertical alignment of a table row.
    /// </summary>
    public enum eReportAligment
    {
        Top,
        Center,
        Bottom
    }
}
