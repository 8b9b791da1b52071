using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

using MigraDoc.DocumentObjectModel;
using PdfSharp.Pdf;

using Utilities;

namespace DocumentViewer
{
    /// <summary>
    /// Shows the pages of a MigraDoc document one below the other in a scrolling window. The
    /// document is rendered to a temporary PDF as SaveDocument does, and its pages are turned
    /// into pictures with poppler's pdftoppm.
    /// </summary>
    public class DocPreview : Form
    {
        private FlowLayoutPanel _pPages;

        public DocPreview(Document pDocument)
        {
            Text = pDocument.Info.Title;
            _pPages = new FlowLayoutPanel();
            _pPages.Dock = DockStyle.Fill;
            _pPages.AutoScroll = true;
            _pPages.FlowDirection = FlowDirection.TopDown;
            _pPages.WrapContents = false;
            _pPages.BackColor = System.Drawing.Color.Gray;
            Controls.Add(_pPages);

            string sTempDir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
            Directory.CreateDirectory(sTempDir);
            try
            {
                string sPdf = Path.Combine(sTempDir, "preview.pdf");
                using (PdfDocument pdfDocument = PDFReportUtils.RenderPdfDocument(pDocument, pDocument.LastSection.PageSetup.Orientation, 1))
                {
                    pdfDocument.Save(sPdf);
                }

                // One PNG per page, named page-<n>.png (n zero-padded to the page count's width).
                ProcessStartInfo pInfo = new ProcessStartInfo("pdftoppm", string.Format("-png -r 96 \"{0}\" \"{1}\"", sPdf, Path.Combine(sTempDir, "page")));
                pInfo.UseShellExecute = false;
                pInfo.CreateNoWindow = true;
                using (Process pProc = Process.Start(pInfo))
                {
                    pProc.WaitForExit();
                }

                string[] sPages = Directory.GetFiles(sTempDir, "page-*.png");
                Array.Sort(sPages, StringComparer.Ordinal);
                foreach (string sPage in sPages)
                {
                    PictureBox pBox = new PictureBox();
                    // The bitmap is copied so the file can be deleted below.
                    using (Image pImg = Image.FromFile(sPage))
                    {
                        pBox.Image = new Bitmap(pImg);
                    }
                    pBox.SizeMode = PictureBoxSizeMode.AutoSize;
                    pBox.Margin = new Padding(10);
                    _pPages.Controls.Add(pBox);
                }
            }
            catch (Exception ex)
            {
                Label pError = new Label();
                pError.AutoSize = true;
                pError.Text = ex.Message;
                _pPages.Controls.Add(pError);
            }
            finally
            {
                Directory.Delete(sTempDir, true);
            }
        }
    }
}
