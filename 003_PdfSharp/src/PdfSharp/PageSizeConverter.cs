using System;

namespace PdfSharp
{
    /// <summary>
    /// Provides static methods to convert PageSize values into other types.
    /// </summary>
    public static class PageSizeConverter
    {
        /// <summary>
        /// Converts the PageSize to a size in point.
        /// </summary>
        public static PdfSharp.Drawing.XSize ToSize(PageSize value)
        {
            // Sizes are in points (1/72 inch), rounded to whole numbers. A4 is 210 / 25.4 × 72 ≈
            // 595.3 pt, returned as 595. These values therefore differ slightly from sizes
            // computed with XUnit.FromCentimeter.
            switch (value)
            {
                case PageSize.A0: return new PdfSharp.Drawing.XSize(2380, 3368); // (841 mm x 1,189 mm)
                case PageSize.A1: return new PdfSharp.Drawing.XSize(1684, 2380); // (594 mm x 841 mm)
                case PageSize.A2: return new PdfSharp.Drawing.XSize(1190, 1684); // (420 mm x 594 mm)
                case PageSize.A3: return new PdfSharp.Drawing.XSize(842, 1190); // (297 mm x 420 mm)
                case PageSize.A4: return new PdfSharp.Drawing.XSize(595, 842); // (210 mm x 297 mm)
                case PageSize.A5: return new PdfSharp.Drawing.XSize(420, 595); // (148 mm x 210 mm)
                case PageSize.RA0: return new PdfSharp.Drawing.XSize(2438, 3458);	// (860 mm x 1220 mm)
                case PageSize.RA1: return new PdfSharp.Drawing.XSize(1729, 2438);	// (610 mm x 860 mm)
                case PageSize.RA2: return new PdfSharp.Drawing.XSize(1219, 1729); // (430 mm x 610 mm)
                case PageSize.RA3: return new PdfSharp.Drawing.XSize(865, 1219);	// (305 mm x 430 mm)
                case PageSize.RA4: return new PdfSharp.Drawing.XSize(609, 865);	// (215 mm x 305 mm)
                case PageSize.RA5: return new PdfSharp.Drawing.XSize(343, 609);	// (121 mm x 215 mm)
                case PageSize.B0: return new PdfSharp.Drawing.XSize(2835, 4008); // (1,000 mm x 1,414 mm)
                case PageSize.B1: return new PdfSharp.Drawing.XSize(2004, 2835); // (707 mm x 1,000 mm)
                case PageSize.B2: return new PdfSharp.Drawing.XSize(1417, 2004); // (500 mm x 707 mm)
                case PageSize.B3: return new PdfSharp.Drawing.XSize(1001, 1417); // (353 mm x 500 mm)
                case PageSize.B4: return new PdfSharp.Drawing.XSize(709, 1001); // (250 mm x 353 mm)
                case PageSize.B5: return new PdfSharp.Drawing.XSize(499, 709); // (176 mm x 250 mm)
                case PageSize.Quarto: return new PdfSharp.Drawing.XSize(576, 720); //8
                case PageSize.Foolscap: return new PdfSharp.Drawing.XSize(576, 936); //9
                case PageSize.Executive: return new PdfSharp.Drawing.XSize(540, 720); //7.5
                // GovernmentLetter, Ledger and Crown return a width greater than the height, so
                // they come out landscape. All other sizes are portrait.
                case PageSize.GovernmentLetter: return new PdfSharp.Drawing.XSize(756, 576); //10.5
                // Inch sizes convert at 72 pt per inch: Letter is 8.5 × 72 = 612 by 11 × 72 = 792.
                case PageSize.Letter: return new PdfSharp.Drawing.XSize(612, 792); //8.5
                case PageSize.Legal: return new PdfSharp.Drawing.XSize(612, 1008); //14
                case PageSize.Ledger: return new PdfSharp.Drawing.XSize(1224, 792); //17
                case PageSize.Tabloid: return new PdfSharp.Drawing.XSize(792, 1224); //11
                case PageSize.Post: return new PdfSharp.Drawing.XSize(1126, 1386); //15.6X19.25
                case PageSize.Crown: return new PdfSharp.Drawing.XSize(1440, 1080); //20X15
                case PageSize.LargePost: return new PdfSharp.Drawing.XSize(1188, 1512); //16.5X21
                case PageSize.Demy: return new PdfSharp.Drawing.XSize(1260, 1584); //17.5X22
                case PageSize.Medium: return new PdfSharp.Drawing.XSize(1296, 1656); //18X23
                case PageSize.Royal: return new PdfSharp.Drawing.XSize(1440, 1800); //20X25
                case PageSize.Elephant: return new PdfSharp.Drawing.XSize(1565, 2016); //21.75X28
                case PageSize.DoubleDemy: return new PdfSharp.Drawing.XSize(1692, 2520); //23.5X35
                case PageSize.QuadDemy: return new PdfSharp.Drawing.XSize(2520, 3240); //35X45
                case PageSize.STMT: return new PdfSharp.Drawing.XSize(396, 612); //5.5X8.5
                case PageSize.Folio: return new PdfSharp.Drawing.XSize(612, 936); //8.5X13
                // Statement returns the same size as STMT.
                case PageSize.Statement: return new PdfSharp.Drawing.XSize(396, 612);
                case PageSize.Size10x14: return new PdfSharp.Drawing.XSize(720, 1008); //10X14 
                // Any value without a case, including an undefined value cast to PageSize, throws
                // ArgumentException naming the parameter "value".
                default:
                    throw new ArgumentException("Invalid PageSize.", "value");
            }
        }
    }
}
