using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using Utilities;
using Xunit;

namespace CSharpParts.Tests
{
    /// <summary>
    /// PDFReport as the program uses it: template file + template name + parameter list, then
    /// SaveDocument. The PDF is read back with poppler's pdftotext.
    /// </summary>
    public class PdfReportTests : IDisposable
    {
        private static readonly string C_Template = Path.Combine(Path.GetDirectoryName(typeof(PdfReportTests).Assembly.Location), "Data", "report.xml");

        // xunit makes a new instance for every test, so each test gets its own export folder.
        private readonly string _sDir = Path.Combine(Path.GetTempPath(), "pdfreport_" + Guid.NewGuid().ToString("N"));

        public PdfReportTests()
        {
            Directory.CreateDirectory(_sDir);
        }

        public void Dispose()
        {
            Directory.Delete(_sDir, true);
        }

        private static string PdfToText(string sPdf, string sOptions)
        {
            ProcessStartInfo pInfo = new ProcessStartInfo("pdftotext", string.Format("{0} -enc UTF-8 \"{1}\" -", sOptions, sPdf));
            pInfo.UseShellExecute = false;
            pInfo.RedirectStandardOutput = true;
            pInfo.StandardOutputEncoding = Encoding.UTF8;
            using (Process pProc = Process.Start(pInfo))
            {
                string sText = pProc.StandardOutput.ReadToEnd();
                pProc.WaitForExit();
                return sText;
            }
        }

        [Fact]
        public void SaveDocument_WritesTemplateTextWithParameters()
        {
            PDFReport pReport = new PDFReport(C_Template, "Protokoll",
                new List<string> { "@#SerNo#@|4711", "@#Pruefer#@|Meier", "@#Wert#@|1013.25" });

            Assert.True(pReport.SaveDocument(_sDir, false));

            // The file name comes from the template, with its placeholder resolved.
            string sPdf = Path.Combine(_sDir, "Protokoll_4711.pdf");
            Assert.True(File.Exists(sPdf));
            string sText = PdfToText(sPdf, "");
            Assert.Contains("Kopfzeile", sText);
            Assert.Contains("Seriennummer 4711", sText);
            Assert.Contains("Prüfer Meier geprüft", sText);
            Assert.Contains("1013.25 mbar", sText);
            // A txtlist without {x} gives its text once.
            Assert.Equal(1, Regex.Matches(sText, @"Bemerkung\s+Meier").Count);
            Assert.Matches(@"1\s*/\s*1", sText);
        }

        [Fact]
        public void SaveDocument_UnknownTemplateName_WritesNothing()
        {
            PDFReport pReport = new PDFReport(C_Template, "NichtDa", new List<string>());

            Assert.False(pReport.SaveDocument(_sDir, false));
            Assert.Empty(Directory.GetFiles(_sDir));
        }

        [Fact]
        public void SaveDocument_LandscapeTemplate_LaysOutOnLandscapePage()
        {
            PDFReport pReport = new PDFReport(C_Template, "Quer", new List<string>());
            Assert.True(pReport.SaveDocument(_sDir, false));

            string sBox = PdfToText(Path.Combine(_sDir, "Quer.pdf"), "-bbox");
            Match pPage = Regex.Match(sBox, "<page width=\"([0-9.]+)\" height=\"([0-9.]+)\"");
            double dWidth = double.Parse(pPage.Groups[1].Value, CultureInfo.InvariantCulture);
            double dHeight = double.Parse(pPage.Groups[2].Value, CultureInfo.InvariantCulture);
            Assert.True(dWidth > dHeight);

            // The right-aligned header ends at the landscape right margin (2 cm), not at the
            // portrait one, and the footer is on the page.
            Match pHeader = Regex.Match(sBox, "xMax=\"([0-9.]+)\" yMax=\"[0-9.]+\">RECHTSBUENDIG<");
            Assert.True(pHeader.Success);
            Assert.InRange(double.Parse(pHeader.Groups[1].Value, CultureInfo.InvariantCulture), dWidth - 70, dWidth - 50);
            Match pFooter = Regex.Match(sBox, "yMax=\"([0-9.]+)\">FUSSZEILE<");
            Assert.True(pFooter.Success);
            Assert.True(double.Parse(pFooter.Groups[1].Value, CultureInfo.InvariantCulture) < dHeight);
        }

        [Fact]
        public void GetColor_UnknownName_LeavesColourToStyle()
        {
            // The default text colour of the templates is "Blank"; it must not become a
            // transparent colour, or the text disappears.
            Assert.True(PDFReportUtils.GetColor("Blank").IsEmpty);
            Assert.Equal(0xFFFF0000u, PDFReportUtils.GetColor("Red").Argb);
        }
    }
}
