using MigraDoc.DocumentObjectModel;
using MigraDoc.DocumentObjectModel.Tables;
using MigraDoc.Rendering;
using PdfSharp;
using PdfSharp.Drawing;
using PdfSharp.Pdf;
using System;
using System.Drawing;

namespace Utilities
{
    /// <summary>
    /// Extension helpers for MigraDoc tables, plus page, style and rendering setup for A4 reports.
    /// The length constants are in centimetres and are converted with XUnit.FromCentimeter or
    /// Unit.FromCentimeter where they are used.
    /// </summary>
    public static class PDFReportUtils
    {
        //DIN A4 page size (Portrait):   21,0 x 29,7 cm  (Landscape):  29,7 x 21,0 cm
        public const double C_Page_Width_Portrait = 21.0;
        public const double C_Page_Height_Portrait = 29.7;
        public const double C_Page_Width_Landscape = 29.7;
        public const double C_Page_Height_Landscape = 21.0;
        //Margin definition
        public const double C_Margin_Left = 2.0;
        public const double C_Margin_Right = 2.0;
        public const double C_Margin_Top = 3.4;
        public const double C_Margin_Bottom = 1.8;
        //Tab definition
        public const double C_Tab_Left = 0.0;
        /// <summary>
        /// Portrait text width is 21.0 − 2.0 − 2.0 = 17.0 cm, so the centre stop at 8 cm and the
        /// right stop at 16 cm fall inside it. Landscape gives 25.7 cm for stops at 12 and 24 cm.
        /// </summary>
        public const double C_Tab_Center_Portrait = 8.0;
        public const double C_Tab_Center_Landscape = 12.0;
        public const double C_Tab_Right_Portrait = 16.0;
        public const double C_Tab_Right_Landscape = 24.0;

        /// <summary>
        /// set border style
        /// </summary>
        /// <param name="tbl">table, which border changed</param>
        /// <param name="sColor">color for border, HTML names for colors, e.g. "black"</param>
        /// <param name="dWidth">border width</param>
        /// <param name="pVisibility">visibility of left, top, right and bottom border</param>
        public static void SetBorderStyle(this Table tbl, string sColor, double dWidth, bool[] pVisibility)
        {
            if (tbl == null) return;
            tbl.Borders.Color = GetColor(sColor);
            tbl.Borders.Width = dWidth;
            // The order is left, top, right, bottom. A side with no entry in the array stays
            // visible.
            tbl.Borders.Left.Visible = pVisibility.Length > 0 ? pVisibility[0] : true;
            tbl.Borders.Top.Visible = pVisibility.Length > 1 ? pVisibility[1] : true;
            tbl.Borders.Right.Visible = pVisibility.Length > 2 ? pVisibility[2] : true;
            tbl.Borders.Bottom.Visible = pVisibility.Length > 3 ? pVisibility[3] : true;
        }

        /// <summary>
        /// get column from table if column is not exists, table get new columns, until requested column is exists
        /// </summary>
        /// <param name="tbl">migradoc table</param>
        /// <param name="iCol">requested column</param>
        /// <returns>column from table</returns>
        public static Column GetColumn(this Table tbl, int iCol)
        {
            if (tbl == null) return null;
            // An existing column is returned without changing the table, so the while acts as an
            // if.
            while (tbl.Columns.Count > iCol) { return tbl.Columns[iCol]; }
            // Otherwise columns are appended until index iCol exists. With 2 columns and iCol 4,
            // three are added.
            do { tbl.AddColumn(); } while (tbl.Columns.Count <= iCol);
            return tbl.Columns[iCol];
        }

        /// <summary>
        ///  get row from table if row is not exists, table get new rows, until requested row is exists
        /// </summary>
        /// <param name="tbl">migradoc table</param>
        /// <param name="iRow">requested row</param>
        /// <returns>row from table</returns>
        public static Row GetRow(this Table tbl, int iRow)
        {
            if (tbl == null) return null;
            while (tbl.Rows.Count > iRow) { return tbl.Rows[iRow]; }
            // Same growth rule as GetColumn. With 3 rows and iRow 3, exactly one row is added.
            do { tbl.AddRow(); } while (tbl.Rows.Count <= iRow);
            return tbl.Rows[iRow];
        }

        /// <summary>
        /// get cell content from table, if necessary, creates new columns (and rows)
        /// </summary>
        /// <param name="tbl">migradoc table</param>
        /// <param name="iCol">requested column</param>
        /// <param name="iRow">requested row</param>
        /// <returns>table cell requested from table</returns>
        public static Cell GetCell(this Table tbl, int iCol, int iRow)
        {
            if (tbl == null) return null;
            // Columns are grown before the row is fetched so that the row holds a cell at iCol.
            tbl.GetColumn(iCol);
            Row pRow = tbl.GetRow(iRow);
            // Returns null instead of indexing past the columns if growth did not reach iCol.
            if (tbl.Columns.Count <= iCol) return null;
            return pRow.Cells[iCol];
        }


        /// <summary>
        /// convert HTML color code to MigraDoc.DocumentObjectModel.Color type
        /// </summary>
        /// <param name="sColor">HTML color name</param>
        /// <returns>MigraDoc color</returns>
        public static MigraDoc.DocumentObjectModel.Color GetColor(string sColor)
        {
            // Only names known to System.Drawing.Color resolve. An unknown name, such as the
            // default "Blank", gives no colour (Color.Empty), so the style's colour applies.
            System.Drawing.Color pColor = System.Drawing.Color.FromName(sColor);
            if (!pColor.IsKnownColor) return MigraDoc.DocumentObjectModel.Color.Empty;
            return new MigraDoc.DocumentObjectModel.Color(pColor.A, pColor.R, pColor.G, pColor.B);
        }

        /// <summary>
        /// Add new page to PDF-Document and create XGraphics object
        /// </summary>
        /// <param name="pdfDocument"></param>
        public static PdfSharp.Pdf.PdfPage AddPdfPage(PdfDocument pdfDocument, Orientation pageOrientation, int iPagesOnOnePage, out XGraphics gfx)
        {
            PdfPage pdfPage = pdfDocument.AddPage();
            pdfPage.Size = PageSize.A4;
            // With two report pages per sheet, the sheet is turned: two portrait pages share a
            // landscape sheet and two landscape pages share a portrait one. Any other count keeps
            // the report's orientation.
            if (pageOrientation == Orientation.Landscape)
            {
                if (iPagesOnOnePage == 2) { pdfPage.Orientation = PageOrientation.Portrait; }
                else { pdfPage.Orientation = PageOrientation.Landscape; }
            }
            else
            {
                if (iPagesOnOnePage == 2) { pdfPage.Orientation = PageOrientation.Landscape; }
                else { pdfPage.Orientation = PageOrientation.Portrait; }
            }
            // The returned gfx draws on this sheet until the next call replaces it.
            gfx = XGraphics.FromPdfPage(pdfPage);
            return pdfPage;
        }

        public static XRect GetA4Rect(Orientation pageOrientation)
        {
            // A4 in points: 21.0 cm ≈ 595.3 pt and 29.7 cm ≈ 841.9 pt. This is the full report
            // page as the renderer lays it out.
            if (pageOrientation == Orientation.Portrait) return new XRect(0, 0, XUnit.FromCentimeter(C_Page_Width_Portrait), XUnit.FromCentimeter(C_Page_Height_Portrait));
            else return new XRect(0, 0, XUnit.FromCentimeter(C_Page_Width_Landscape), XUnit.FromCentimeter(C_Page_Height_Landscape));
        }
        public static XRect GetThumbRect(int iPage, int iPageCnt, Orientation pageOrientation)
        {
            // With one page per sheet, the page fills the whole A4 sheet.
            if (iPageCnt < 2)
            {
                return GetA4Rect(pageOrientation);
            }
            double fLeft = 0;
            double fTop = 0;
            double fWidth = XUnit.FromCentimeter(C_Page_Width_Portrait);
            double fHeight = XUnit.FromCentimeter(C_Page_Height_Portrait);
            if (pageOrientation == Orientation.Landscape)
            {
                fWidth = XUnit.FromCentimeter(C_Page_Height_Portrait);
                fHeight = XUnit.FromCentimeter(C_Page_Width_Portrait);
            }
            // Grid side length: 3 or 4 pages give 2, and 5 or 6 give 3. A sheet therefore holds a
            // 2×2 or 3×3 grid, and trailing slots may stay empty.
            double fRow = Math.Ceiling((double)iPageCnt / 2);
            // For two pages, width and height are swapped to match the turned sheet, and a 5%
            // margin is kept on each side. The remaining 90% of the height is split in two, with
            // page 1 below page 0. Portrait: 841.9 × 595.3 pt gives slots of 757.7 × 267.9 pt at
            // left 42.1 and tops 29.8 and 297.7.
            if (iPageCnt == 2)
            {
                double fTemp = fHeight;
                fHeight = fWidth;
                fWidth = fTemp;
                fLeft = (fWidth - fWidth * 0.9) / 2;
                fWidth = fWidth * 0.9;
                fTop = (fHeight - fHeight * 0.9) / 2;
                fHeight = (fHeight / 2 * 0.9);
                if (iPage == 1) fTop += fHeight;
            }
            // Skipped for two pages, where the grid side is 1. The slot column is iPage modulo the
            // side, and the row is the truncated quotient; each slot keeps a centred 90% of its
            // cell. With four portrait pages, page 3 lands at column 1, row 1, left 297.6 + 14.9 =
            // 312.5 pt, width 267.9 pt.
            if (fRow > 1)
            {
                fLeft = (((int)(iPage % fRow)) * fWidth) / fRow + fWidth * 0.05 / fRow;
                fWidth = (fWidth / fRow) * 0.9;
                fTop = (((int)(iPage / fRow)) * fHeight) / fRow + fHeight * 0.05 / fRow;
                fHeight = (fHeight / fRow) * 0.9;
            }
            return new XRect(fLeft, fTop, fWidth, fHeight);
        }


        public static void DefineDocumentStyles(Document document, Orientation pageOrientation)
        {
            // Heading1 to Heading9 are predefined styles with an outline level assigned. 
            // Get the predefined style Normal.
            Style normalStyle = document.Styles["Normal"];
            // Because all styles are derived from Normal, the next line changes the 
            // font of the whole document. Or, more exactly, it changes the font of
            // all styles and paragraphs that do not redefine the font.
            normalStyle.Font.Name = "Calibri";
            // Get the predefined style Heading1.
            Style style = document.Styles["Heading1"];
            style.Font.Name = "Calibri";
            style.Font.Size = 14;
            style.Font.Bold = true;
            style.Font.Color = MigraDoc.DocumentObjectModel.Colors.Black;
            // Each Heading1 starts a new report page.
            style.ParagraphFormat.PageBreakBefore = true;
            style.ParagraphFormat.SpaceAfter = 6;
            // BodyText keeps the headings out of the PDF outline.
            style.ParagraphFormat.OutlineLevel = OutlineLevel.BodyText;
            AddStyleTabs(style, pageOrientation);
            // Get the predefined style Heading2.
            style = document.Styles["Heading2"];
            style.Font.Size = 12;
            style.Font.Bold = true;
            style.ParagraphFormat.PageBreakBefore = false;
            style.ParagraphFormat.SpaceBefore = 3;
            style.ParagraphFormat.SpaceAfter = 6;
            style.ParagraphFormat.OutlineLevel = OutlineLevel.BodyText;
            AddStyleTabs(style, pageOrientation);
            // Get the predefined style Heading3.
            style = document.Styles["Heading3"];
            style.Font.Size = 10;
            style.Font.Bold = true;
            style.Font.Italic = true;
            style.ParagraphFormat.SpaceBefore = 3;
            style.ParagraphFormat.SpaceAfter = 6;
            style.ParagraphFormat.OutlineLevel = OutlineLevel.BodyText;
            AddStyleTabs(style, pageOrientation);
            // Get the predefined style Header.
            style = document.Styles["Header"];
            AddStyleTabs(style, pageOrientation);
            // Get the style Footer_Page. It is not predefined, so it is added, based on Footer.
            style = document.Styles["Footer_Page"] ?? document.Styles.AddStyle("Footer_Page", "Footer");
            style.Font.Size = 10;
            style.ParagraphFormat.SpaceBefore = 6;
            style.ParagraphFormat.SpaceAfter = 3;
            // Level1 gives Footer_Page paragraphs an outline entry, unlike the headings above.
            style.ParagraphFormat.OutlineLevel = OutlineLevel.Level1;
            AddStyleTabs(style, pageOrientation);
            // Get the predefined style Footer.
            style = document.Styles["Footer"];
            style.Font.Size = 10;
            style.ParagraphFormat.SpaceBefore = 6;
            style.ParagraphFormat.SpaceAfter = 3;
            AddStyleTabs(style, pageOrientation);
            // Create a new style called TextBox based on style Normal.
            style = document.Styles.AddStyle("TextBox", "Normal");
            // Use 2.5 point wide paragraph borders.
            style.ParagraphFormat.Alignment = ParagraphAlignment.Justify;
            style.ParagraphFormat.Borders.Width = 2.5;
            style.ParagraphFormat.Borders.Distance = "3pt";
            // Create a new style called TOC based on style Normal.
            style = document.Styles.AddStyle("TOC", "Normal");
            // The right-aligned stop draws dots up to the text placed at it.
            if (pageOrientation == Orientation.Portrait) style.ParagraphFormat.AddTabStop(MigraDoc.DocumentObjectModel.Unit.FromCentimeter(C_Tab_Right_Portrait), TabAlignment.Right, TabLeader.Dots);
            else style.ParagraphFormat.AddTabStop(MigraDoc.DocumentObjectModel.Unit.FromCentimeter(C_Tab_Right_Landscape), TabAlignment.Right, TabLeader.Dots);
            style.ParagraphFormat.Font.Color = MigraDoc.DocumentObjectModel.Colors.Blue;
        }

        static void AddStyleTabs(Style style, Orientation pageOrientation)
        {
            // Every style gets three stops: left at 0, then centre and right for the orientation.
            style.ParagraphFormat.AddTabStop(MigraDoc.DocumentObjectModel.Unit.FromCentimeter(C_Tab_Left), TabAlignment.Left);
            if (pageOrientation == Orientation.Portrait)
            {
                style.ParagraphFormat.AddTabStop(MigraDoc.DocumentObjectModel.Unit.FromCentimeter(C_Tab_Center_Portrait), TabAlignment.Center);
                style.ParagraphFormat.AddTabStop(MigraDoc.DocumentObjectModel.Unit.FromCentimeter(C_Tab_Right_Portrait), TabAlignment.Right);
            }
            else
            {
                style.ParagraphFormat.AddTabStop(MigraDoc.DocumentObjectModel.Unit.FromCentimeter(C_Tab_Center_Landscape), TabAlignment.Center);
                style.ParagraphFormat.AddTabStop(MigraDoc.DocumentObjectModel.Unit.FromCentimeter(C_Tab_Right_Landscape), TabAlignment.Right);
            }
        }
        /// <summary>
        /// Lays out the document and draws iPagesOnOnePage report pages on each A4 sheet. Returns
        /// null when document is null; the result is not saved here.
        /// </summary>
        public static PdfDocument RenderPdfDocument(Document document, Orientation pageOrientation, int iPagesOnOnePage)
        {
            if (document == null) return null;
            // Windows fonts where there are, DejaVu elsewhere; set once, before the first font is used.
            if (PdfSharp.Fonts.GlobalFontSettings.FallbackFontResolver == null)
            {
                PdfSharp.Fonts.GlobalFontSettings.UseWindowsFontsUnderWindows = true;
                PdfSharp.Fonts.GlobalFontSettings.FallbackFontResolver = new DejaVuFontResolver();
            }
            PdfDocument pdfDocument = new PdfDocument();
            pdfDocument.Info.Title = document.Info.Title;
            pdfDocument.Info.Author = document.Info.Author;
            pdfDocument.Info.Subject = document.Info.Subject;
            pdfDocument.Info.Keywords = document.Info.Keywords;

            MigraDoc.Rendering.DocumentRenderer docRenderer = new MigraDoc.Rendering.DocumentRenderer(document);
            // Layout must run before PageCount and RenderPage can be used.
            docRenderer.PrepareDocument();
            int pageCount = docRenderer.FormattedDocument.PageCount;
            XRect cropBox = GetA4Rect(pageOrientation);
            XGraphics gfx = null;
            for (int iPage = 0; iPage < pageCount; iPage++)
            {
                int iPageThumb = iPage;
                while (iPageThumb >= iPagesOnOnePage) iPageThumb -= iPagesOnOnePage;
                // Slot 0 opens a new sheet. Later slots draw on the gfx of the previous sheet.
                if (iPageThumb < 1) AddPdfPage(pdfDocument, pageOrientation, iPagesOnOnePage, out gfx);
                if (gfx != null)
                {
                    XRect thumbRect = GetThumbRect(iPageThumb, iPagesOnOnePage, pageOrientation);
                    // Maps the whole report page (cropBox, in points) onto the slot, so RenderPage
                    // keeps drawing in report coordinates. With four portrait pages, 595.3 pt of
                    // width shrinks to 267.9 pt.
                    XGraphicsContainer cont = gfx.BeginContainer(thumbRect, cropBox, XGraphicsUnit.Point);
                    try
                    {
                        if (iPagesOnOnePage > 1) gfx.DrawRectangle(XPens.LightGray, cropBox);
                        // RenderPage counts pages from 1.
                        docRenderer.RenderPage(gfx, iPage + 1);
                    }
                    finally
                    {
                        // Ending the container in finally keeps this slot's transform off the next
                        // slot, even if rendering throws.
                        gfx.EndContainer(cont);
                    }
                }
            }
            return pdfDocument;
        }
    }
}
