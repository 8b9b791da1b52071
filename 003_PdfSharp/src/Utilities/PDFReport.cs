/*
 * Builds a MigraDoc document, optionally driven by a named template in an XML file, and can then
 * preview it in a dialog or render it to a PDF file. The constructor runs the steps in a fixed
 * order. LoadXmlTemplate stores the template element and its headers, footers and items lists, and
 * can override the margins. InitDocument then creates the document, page setup and the one main
 * section. FillTemplateData then turns each XML element into MigraDoc objects through GetElement.
 * Text attributes may hold @...@ placeholders, resolved against the "key|value" parameter list.
 * "visible" attributes hold small formulas that GetFormelList, CalculateFormula and
 * GetFormelResult reduce to "1" or "0".
 */
using System;
using System.IO;
using System.Globalization;
using System.Collections.Generic;

using System.Xml;

using PdfSharp.Pdf;
using MigraDoc.DocumentObjectModel;
using MigraDoc.DocumentObjectModel.Shapes;
using MigraDoc.DocumentObjectModel.Shapes.Charts;
using MigraDoc.DocumentObjectModel.Tables;
using MigraDoc.DocumentObjectModel.Visitors;
using MigraDoc.Rendering;

using System.Windows.Forms;
using System.Diagnostics;

using Orientation = MigraDoc.DocumentObjectModel.Orientation;

namespace Utilities
{
    /// <summary>
    /// Holds one MigraDoc Document with a single main section. All template content, headers and
    /// footers end up in that section, so its page setup applies to the whole report.
    /// </summary>
    public class PDFReport
    {
        #region Public Properties
        /// <summary>
        /// Directory of the template file, used to resolve image paths that start with "."; it
        /// stays empty when no template file path is given.
        /// </summary>
        public string FTemplatePath { get; set; } = "";
        /// <summary>
        /// Keeps the enum's default value unless the template element has landscape="true".
        /// </summary>
        public Orientation FPageOrientation { get; set; }
        /// <summary>
        /// Created by InitDocument; ShowPreview and SaveDocument do nothing when it is null.
        /// </summary>
        public Document FDocument { get; set; }
        /// <summary>
        /// The only section the code adds. Template items, page breaks and all headers and footers
        /// go here.
        /// </summary>
        public Section FMainContent { get; set; }
        /// <summary>
        /// A page setup of its own, built in InitDocument, whose values are copied into
        /// FMainContent's page setup.
        /// </summary>
        public PageSetup FPageSetup { get; set; }
        #endregion

        #region private Variables
        /// <summary>
        /// Entries have the form "key|value". GetValueFromId returns the text after the first '|'
        /// of the first entry that starts with the placeholder, compared case-insensitively.
        /// </summary>
        private List<string> _pParameterList;
        /// <summary>
        /// Default font for paragraphs and separators; the template's "font" attribute replaces it.
        /// </summary>
        private String _sFontName = "Arial";
        /// <summary>
        /// Output file name without directory. It stays empty when there is no template, and
        /// SaveDocument then returns false.
        /// </summary>
        private String _sFileName = "";

        /// <summary>
        /// The matching &lt;template&gt; element, or null when the file, the name or the element is
        /// missing.
        /// </summary>
        private XmlElement _pTemplateNode;
        /// <summary>
        /// Element children of the template's &lt;headers&gt;, &lt;footers&gt; and &lt;items&gt;
        /// elements; each list is null when that element is absent.
        /// </summary>
        private List<XmlElement> _pHeader;
        private List<XmlElement> _pFooter;
        private List<XmlElement> _pItems;

        /// <summary>
        /// Margins in centimetres. A template's margintop or marginbottom above zero replaces them,
        /// and InitDocument sets them to 1 when the template has no header or footer entries.
        /// </summary>
        private double _dMarginTop = 3.4;
        private double _dMarginBottom = 1.8;
        #endregion

        #region Constructor
        /* wenn kein Parameter übergeben werden muss, einfach mit => new List<string>(); initialisieren 
        */
        public PDFReport(string sXmlTemplateFile, string sTemplateName, List<string> pParaList)
        {
            // The caller's list is kept, not copied, so the program-info entry added below also
            // appears in the caller's list.
            _pParameterList = pParaList;
            if (_pParameterList == null)
            {
                _pParameterList = new List<string>();
            }

            System.Reflection.AssemblyName pName = System.Reflection.Assembly.GetEntryAssembly().GetName();
            string sAppInfo = string.Format("@*proginfo*@|{0}", pName.Name + " (v" + pName.Version.ToString() + ")");

            _pParameterList.Add(sAppInfo);

            // Only the directory is kept; relative image paths in the template are later joined to
            // it.
            if (!string.IsNullOrEmpty(sXmlTemplateFile))
            {
                FTemplatePath = Path.GetDirectoryName(sXmlTemplateFile);
            }

            // Must run before InitDocument, which reads _pTemplateNode, the header and footer
            // lists and the margins that this load may have changed.
            bool bLoadDocumentAsTemplate = LoadXmlTemplate(sXmlTemplateFile, sTemplateName);
            string sTitle = "";
            bool bIsLandscape = false;

            if (_pTemplateNode != null)
            {
                // Only the exact string "true" selects landscape; any other value, including
                // "True", keeps the default orientation.
                bIsLandscape = _pTemplateNode.GetAttribute("landscape") == "true";
                sTitle = _pTemplateNode.GetAttribute("title");
                _sFontName = _pTemplateNode.GetAttribute("font");
                if (string.IsNullOrEmpty(_sFontName))
                {
                    _sFontName = "Arial";
                }

                // Index 0 resolves any placeholders in the file name, so a template can build the
                // name from parameters.
                _sFileName = GetTextAttribute(_pTemplateNode, "filename", 0);
                if (string.IsNullOrEmpty(_sFileName))
                {
                    // GetTempFileName creates a zero-byte .tmp file. Only its name, with the
                    // extension changed to .pdf, is used as the output name.
                    _sFileName = Path.ChangeExtension(Path.GetTempFileName(), ".pdf");
                }
            }

            if (string.IsNullOrEmpty(sTitle))
            {
                sTitle = "PDFReport Contoso";
            }

            if (bIsLandscape)
            {
                FPageOrientation = Orientation.Landscape;
            }

            // InitDocument creates FMainContent, which FillTemplateData and every Add method need.
            InitDocument(sTitle);
            // Without a template only the empty document is built, and callers fill it through
            // AddHeader, AddFooter and FMainContent.
            if (bLoadDocumentAsTemplate)
            {
                FillTemplateData();
            }
        }

        /// <summary>
        /// Sets the document info, builds an A4 page setup with margins chosen by orientation and
        /// by whether the template has headers and footers, defines the styles, and adds the one
        /// main section that receives that setup.
        /// </summary>
        private void InitDocument(string sTitle, string sInfoKey = "Contoso - EcoSuite-Reporting")
        {
            FDocument = new Document();
            FDocument.Info.Title = sTitle;
            FDocument.Info.Subject = sTitle;
            // The author is the name of the Windows account that runs the process.
            FDocument.Info.Author = Environment.UserName;
            FDocument.Info.Keywords = sInfoKey;

            FPageSetup = FDocument.DefaultPageSetup.Clone();
            // The clone carries the portrait width and height, which would override Orientation.
            FPageSetup.ResetPageSize();
            FPageSetup.PageFormat = PageFormat.A4;
            FPageSetup.Orientation = FPageOrientation;

            // !!! Achtung TEST (Common-Panel)
            bool bIsCommonPanelTestDoc = true;

            // The margin change applies only when a template was loaded, and it overrides a
            // template's own margintop or marginbottom. A template with margintop="4" and no
            // <headers> entries still ends up with a 1 cm top margin.
            if (_pTemplateNode != null)
            {
                if (_pHeader == null || _pHeader.Count == 0)
                {
                    _dMarginTop = 1;
                }
                if (_pFooter == null || _pFooter.Count == 0)
                {
                    _dMarginBottom = 1;
                }
            }

            // Landscape uses 2 cm side margins. The flag above is true, so top and bottom move by
            // half a centimetre: the defaults 3.4 and 1.8 become 3.9 and 1.3 cm, and 1 and 1
            // become 1.5 and 0.5 cm.
            if (FPageOrientation == Orientation.Landscape)
            {
                FPageSetup.LeftMargin = Unit.FromCentimeter(2);
                FPageSetup.RightMargin = Unit.FromCentimeter(2);

                if (bIsCommonPanelTestDoc)
                {
                    FPageSetup.TopMargin = Unit.FromCentimeter(_dMarginTop + 0.5);
                    FPageSetup.BottomMargin = Unit.FromCentimeter(_dMarginBottom - 0.5);
                }
                else
                {
                    FPageSetup.TopMargin = Unit.FromCentimeter(_dMarginTop);
                    FPageSetup.BottomMargin = Unit.FromCentimeter(_dMarginBottom);
                }

            }
            else
            {
                // left|right/top|bottom = 2.5|1.5/3.4|1.8
                FPageSetup.TopMargin = Unit.FromCentimeter(_dMarginTop);
                FPageSetup.BottomMargin = Unit.FromCentimeter(_dMarginBottom);

                // The flag above is true, so portrait pages get a wider left margin than right.
                if (bIsCommonPanelTestDoc)
                {
                    FPageSetup.LeftMargin = Unit.FromCentimeter(2.5);
                    FPageSetup.RightMargin = Unit.FromCentimeter(1.5);
                }
                else
                {
                    FPageSetup.LeftMargin = Unit.FromCentimeter(2);
                    FPageSetup.RightMargin = Unit.FromCentimeter(2);
                }
            }
            
            // Header text starts 1.5 cm below the top edge and footer text ends 0.5 cm above the
            // bottom edge, both measured from the page edge.
            FPageSetup.HeaderDistance = Unit.FromCentimeter(1.5);
            FPageSetup.FooterDistance = Unit.FromCentimeter(0.5);

            // Styles are defined before any content is added, so paragraphs created later pick
            // them up.
            PDFReportUtils.DefineDocumentStyles(FDocument, FPageOrientation);

            FMainContent = FDocument.AddSection();
            // The section takes a clone of FPageSetup. Orientation and margins are then set on the
            // section's setup again, so they match even if the clone's values differ.
            FMainContent.PageSetup = FPageSetup.Clone();
            FMainContent.PageSetup.Orientation = FPageOrientation;
            // With separate odd and even headers and footers, the Primary parts serve odd pages
            // and the EvenPage parts serve even pages. Content meant for every page therefore has
            // to go into both, which AddHeader and AddFooter do with bIsEven.
            FMainContent.PageSetup.OddAndEvenPagesHeaderFooter = true;
            // The page field in pageinfo paragraphs counts from 1 in this section.
            FMainContent.PageSetup.StartingNumber = 1;

            FMainContent.PageSetup.LeftMargin = FPageSetup.LeftMargin;
            FMainContent.PageSetup.RightMargin = FPageSetup.RightMargin;
            FMainContent.PageSetup.TopMargin = FPageSetup.TopMargin;
            FMainContent.PageSetup.BottomMargin = FPageSetup.BottomMargin;
        }
        #endregion

        #region Document Functions
        /// <summary>
        /// Opens a modal preview window sized from the primary screen's working area. With a
        /// working area of 1920x1040, the height is 880 and the width 960; both pass the minimums,
        /// so the window is centred at 960x880. With a height of 800 the computed height is 640,
        /// below 720, so the window opens maximised.
        /// </summary>
        public void ShowPreview()
        {
            if (FDocument == null)
            {
                return;
            }

            // The using block disposes the preview form once the modal dialog has closed.
            using (DocumentViewer.DocPreview pViewer = new DocumentViewer.DocPreview(FDocument))
            {
                // The width is the height plus 80, which gives a portrait-like window; 160 pixels
                // are left free above and below.
                int iH = Screen.PrimaryScreen.WorkingArea.Height - 160;
                int iW = iH + 80;

                // On a narrow screen, for example a width of 900 with a height of 1040, the width
                // 960 is replaced by 740. That is below 800, so the window opens maximised.
                if (iW > Screen.PrimaryScreen.WorkingArea.Width)
                {
                    iW = Screen.PrimaryScreen.WorkingArea.Width - 160;
                }

                if (iH < 720 || iW < 800)
                {
                    pViewer.WindowState = FormWindowState.Maximized;
                }
                else
                {
                    pViewer.WindowState = FormWindowState.Normal;
                    pViewer.StartPosition = FormStartPosition.CenterScreen;
                    pViewer.Size = new System.Drawing.Size(iW, iH);
                }

                // Blocks the calling thread until the user closes the preview.
                pViewer.ShowDialog();
            }
        }

        /// <summary>
        /// Renders the document to a PDF in an existing directory and can open it. It returns
        /// false, without writing, when there is no document, the path is empty, the directory does
        /// not exist or there is no file name. The directory is never created here.
        /// </summary>
        public bool SaveDocument(string sExportPath, bool bDoOpen)
        {
            if (FDocument == null)
            {
                return false;
            }

            if (string.IsNullOrEmpty(sExportPath))
            {
                return false;
            }

            if (!Directory.Exists(sExportPath))
            {
                return false;
            }

            if (string.IsNullOrEmpty(_sFileName))
            {
                return false;
            }
            
            // Every character that is invalid in a file name is replaced by "-". For example
            // "a/b:c.pdf" becomes "a-b-c.pdf", so a template file name cannot point into a
            // subfolder. The field keeps the cleaned name for later saves.
            _sFileName = string.Join("-", _sFileName.Split(System.IO.Path.GetInvalidFileNameChars()));

            string sFile = Path.Combine(sExportPath, _sFileName);
            // The rendered PdfDocument is disposed right after saving, whether or not it is opened
            // next.
            using (PdfDocument pdfDocument = PDFReportUtils.RenderPdfDocument(FDocument, FPageOrientation, 1))
            {
                pdfDocument.Save(sFile);
            }

            if (bDoOpen)
            {
                // Passes the file path to Process.Start, which opens it with the program
                // associated with .pdf files.
                Process.Start(sFile);
            }

            return true;
        }
        #endregion

        #region Public Content Functions
        /// <summary>
        /// Adds a header object to the main section. Anything that is not a DocumentObject is
        /// ignored, including null and the List that a txtlist element produces. Primary content
        /// goes to odd pages, and with bIsEven a clone also goes to even pages, because one object
        /// can have only one parent. With bIsPrimary false the content goes to even pages only and
        /// bIsEven is not read.
        /// </summary>
        public void AddHeader(object pContent, bool bIsPrimary, bool bIsEven)
        {
            if (!(pContent is DocumentObject))
            {
                return;
            }

            if (FMainContent == null)
            {
                return;
            }

            if (bIsPrimary)
            {
                AddHeaderFooterContent(FMainContent.Headers.Primary, pContent);

                if (bIsEven)
                {
                    AddHeaderFooterContent(FMainContent.Headers.EvenPage, (pContent as DocumentObject).Clone());
                }
            }
            else
            {
                AddHeaderFooterContent(FMainContent.Headers.EvenPage, pContent);
            }
        }

        /// <summary>
        /// Same rules as AddHeader, applied to the footers: Primary for odd pages, a clone to
        /// EvenPage when bIsEven is set, and EvenPage only when bIsPrimary is false.
        /// </summary>
        public void AddFooter(object pContent, bool bIsPrimary, bool bIsEven)
        {
            if (!(pContent is DocumentObject))
            {
                return;
            }

            if (FMainContent == null)
            {
                return;
            }

            if (bIsPrimary)
            {
                AddHeaderFooterContent(FMainContent.Footers.Primary, pContent);

                if (bIsEven)
                {
                    AddHeaderFooterContent(FMainContent.Footers.EvenPage, (pContent as DocumentObject).Clone());
                }
            }
            else
            {
                AddHeaderFooterContent(FMainContent.Footers.EvenPage, pContent);
            }
        }
        #endregion

        #region Private Content Functions
        /// <summary>
        /// Appends content to a header or footer. Only tables, paragraphs, charts, images and text
        /// frames are added; any other object is dropped without notice.
        /// </summary>
        private void AddHeaderFooterContent(HeaderFooter pSection, object pContent)
        {
            if (pSection == null)
            {
                return;
            }

            if (pContent is Table)
            {
                pSection.Add(pContent as Table);
            }
            else if (pContent is Paragraph)
            {
                pSection.Add(pContent as Paragraph);
            }
            else if (pContent is Chart)
            {
                pSection.Add(pContent as Chart);
            }
            else if (pContent is Image)
            {
                pSection.Add(pContent as Image);
            }
            else if (pContent is TextFrame)
            {
                pSection.Add(pContent as TextFrame);
            }
        }
        #endregion

        #region Public Cell Style And Cell functions
        /// <summary>
        /// Sets the width of the column at pData.FColIndex, the zero-based column index, in points.
        /// Each call overwrites the width, so when several cells of one column give a width, the
        /// last one wins.
        /// </summary>
        public void SetColumnStyle(Table tbl, CellData pData, double dWidth)
        {
            if (tbl == null)
            {
                return;
            }

            Column pCol = PDFReportUtils.GetColumn(tbl, pData.FColIndex);
            pCol.Width = dWidth;
        }

        /// <summary>
        /// A height is only set when dHeight is positive, so the default of -1 leaves the row
        /// height alone. Every alignment except Top and Bottom gives a centred row.
        /// </summary>
        public void SetRowStyle(Table tbl, CellData pData, eReportAligment alignment, double dHeight = -1)
        {
            if (tbl == null)
            {
                return;
            }

            Row pRow = PDFReportUtils.GetRow(tbl, pData.FRowIndex);
            if (dHeight > 0)
            {
                pRow.Height = dHeight;
            }

            switch (alignment)
            {
                case eReportAligment.Top:
                    pRow.VerticalAlignment = VerticalAlignment.Top;
                    break;
                case eReportAligment.Bottom:
                    pRow.VerticalAlignment= VerticalAlignment.Bottom;
                    break;
                default:
                    pRow.VerticalAlignment = VerticalAlignment.Center;
                    break;
            }
        }

        /// <summary>
        /// Looks up the cell at the zero-based column and row of pData. GetElement treats a null
        /// result as a cell that could not be found.
        /// </summary>
        public Cell GetCell(Table tbl, CellData pData)
        {
            if (tbl == null)
            {
                return null;
            }

            return PDFReportUtils.GetCell(tbl, pData.FColIndex, pData.FRowIndex);
        }
        #endregion

        #region Private Cell Style And Cell functions
        #endregion

        #region Document FillInfos Functions (XML)
        /// <summary>
        /// Returns true only when a matching template element was found. Each of the three lists
        /// can still be null when the template lacks that child element.
        /// </summary>
        private bool LoadXmlTemplate(string sFile, string sTemplateName)
        {
            _pTemplateNode = GetTemplateFromFile(sFile, sTemplateName);
            if (_pTemplateNode == null)
            {
                return false;
            }

            _pHeader = GetChildItems(_pTemplateNode, "headers");
            _pFooter = GetChildItems(_pTemplateNode, "footers");
            _pItems = GetChildItems(_pTemplateNode, "items");

            return true;
        }

        /// <summary>
        /// Walks the file's document element &lt;content&gt;, takes its first &lt;templates&gt;
        /// child, and returns the first &lt;template&gt; whose name attribute equals sTemplate
        /// exactly. Returns null when either argument is empty or the file does not exist.
        /// XmlDocument.Load throws on malformed XML, and nothing here catches it.
        /// </summary>
        private XmlElement GetTemplateFromFile(String sFile, string sTemplate)
        {
            if (string.IsNullOrEmpty(sFile))
            {
                return null;
            }

            if (string.IsNullOrEmpty(sTemplate))
            {
                return null;
            }

            if (!File.Exists(sFile))
            {
                return null;
            }

            XmlDocument pDoc = new XmlDocument();
            pDoc.Load(sFile);

            XmlElement pTemplateNode = null;
            // An XmlDocument has a single document element, so at most one <content> element is
            // searched; the break ends the search at its first <templates> child.
            foreach (object pNodeIt in pDoc)
            {
                if (pNodeIt is XmlElement && (pNodeIt as XmlElement).Name == "content")
                {
                    foreach (object pSubIt in (pNodeIt as XmlElement))
                    {
                        if (pSubIt is XmlElement && (pSubIt as XmlElement).Name == "templates")
                        {
                            pTemplateNode = pSubIt as XmlElement;
                            break;
                        }
                    }
                }
            }

            if (pTemplateNode != null)
            {
                foreach (object pSubIt in pTemplateNode)
                {
                    if (pSubIt is XmlElement)
                    {
                        XmlElement pItTemplate = pSubIt as XmlElement;
                        if (pItTemplate.Name == "template")
                        {
                            if (pItTemplate.GetAttribute("name") == sTemplate)
                            {
                                // GetValue returns -1 for a missing or non-numeric attribute, so
                                // only a positive margin replaces the default; margintop="0" is
                                // ignored as well.
                                double dMarginTop = GetValue(pItTemplate, "margintop");
                                if (dMarginTop > 0)
                                {
                                    _dMarginTop = dMarginTop;
                                }

                                double dMarginBottom = GetValue(pItTemplate, "marginbottom");
                                if (dMarginBottom > 0)
                                {
                                    _dMarginBottom = dMarginBottom;
                                }

                                return pItTemplate;
                            }
                        }
                    }
                }
            }

            return null;
        }

        /// <summary>
        /// Returns the element children of the first child of pParent named sNodename, skipping
        /// text and comment nodes. An element with no children gives an empty list, while a missing
        /// element gives null; InitDocument treats both as having no headers or footers.
        /// </summary>
        private List<XmlElement> GetChildItems(XmlElement pParent, String sNodename)
        {
            if (pParent == null)
            {
                return null;
            }

            foreach (object pItIt in pParent)
            {
                if (pItIt is XmlElement && (pItIt as XmlElement).Name == sNodename)
                {
                    List<XmlElement> pChild = new List<XmlElement>();
                    foreach (object pChildIt in (pItIt as XmlElement))
                    {
                        if (pChildIt is XmlElement)
                        {
                            pChild.Add(pChildIt as XmlElement);
                        }
                    }

                    return pChild;

                }
            }

            return null;
        }

        /// <summary>
        /// Headers, then footers, then items, each in document order. Items are appended to the
        /// main section, so their XML order is the order on the page.
        /// </summary>
        private void FillTemplateData()
        {
            if (_pHeader != null)
            {
                foreach (XmlElement pItIt in _pHeader)
                {
                    AddHeaderData(pItIt);
                }
            }

            if (_pFooter != null)
            {
                foreach (XmlElement pItIt in _pFooter)
                {
                    AddFooterData(pItIt);
                }
            }

            if (_pItems != null)
            {
                foreach (XmlElement pItIt in _pItems)
                {
                    AddItemData(pItIt);
                }
            }
        }

        /// <summary>
        /// Only &lt;header&gt; elements are used; others are skipped. The primary and even flags of
        /// the element apply to every child. Text and comment children become null in GetElement,
        /// and AddHeader then ignores them.
        /// </summary>
        private void AddHeaderData(XmlElement pNode)
        {
            if (pNode == null)
            {
                return;
            }

            if (pNode.Name != "header")
            {
                return;
            }

            bool bIsPrimary = pNode.GetAttribute("primary") == "true";
            bool bIsEven = pNode.GetAttribute("even") == "true";

            foreach (object pSubIt in pNode)
            {
                AddHeader(GetElement(pSubIt), bIsPrimary, bIsEven);
            }
        }

        /// <summary>
        /// Mirrors AddHeaderData for &lt;footer&gt; elements and the page footers.
        /// </summary>
        private void AddFooterData(XmlElement pNode)
        {
            if (pNode == null)
            {
                return;
            }

            if (pNode.Name != "footer")
            {
                return;
            }

            bool bIsPrimary = pNode.GetAttribute("primary") == "true";
            bool bIsEven = pNode.GetAttribute("even") == "true";

            foreach (object pSubIt in pNode)
            {
                AddFooter(GetElement(pSubIt), bIsPrimary, bIsEven);
            }
        }

        /// <summary>
        /// The element name is not checked, so any element under &lt;items&gt; is converted. A
        /// pagebreak element adds its break inside GetElement and returns null, and a txtlist's
        /// List is ignored by AddContentToSection.
        /// </summary>
        private void AddItemData(XmlElement pNode)
        {
            if (pNode == null)
            {
                return;
            }

            AddContentToSection(FMainContent, GetElement(pNode));
        }

        /// <summary>
        /// Appends converted content to the section. Only the five MigraDoc types below are added;
        /// null and any other object are dropped.
        /// </summary>
        private void AddContentToSection(Section pSection, object pContent)
        {
            if (pSection == null)
            {
                return;
            }

            if (pContent is Table)
            {
                pSection.Add(pContent as Table);
            }
            else if (pContent is Paragraph)
            {
                pSection.Add(pContent as Paragraph);
            }
            else if (pContent is Chart)
            {
                pSection.Add(pContent as Chart);
            }
            else if (pContent is Image)
            {
                pSection.Add(pContent as Image);
            }
            else if (pContent is TextFrame)
            {
                pSection.Add(pContent as TextFrame);
            }
        }

        /// <summary>
        /// Turns one template element into MigraDoc content and calls itself for table cells and
        /// nested paragraphs. The result is a DocumentObject, a List of DocumentObject for txtlist,
        /// or null for non-elements, hidden elements, pagebreak and unknown names. Visibility is
        /// tested before anything is built.
        /// </summary>
        private object GetElement(object p)
        {
            // Bereich (Zelle) und Tabelle
            double dTblMarging = 2;

            XmlElement pNode = p as XmlElement;
            if (pNode == null)
            {
                return null;
            }

            if (!IsVisible(pNode))
            {
                return null;
            }

            // Builds an empty grid from the attributes, then places each visible child by its
            // 1-based col and row attributes. For col="2" row="3" the content goes to the
            // zero-based cell (1, 2). int.Parse throws when a child that produced content lacks a
            // numeric col or row.
            if (pNode.Name == "tbl")
            {
                MigraDoc.DocumentObjectModel.Tables.Table pTbl = GetTable(pNode);
                foreach (object pSubIt in pNode)
                {
                    if (pSubIt is XmlElement)
                    {
                        object pElement = GetElement((pSubIt as XmlElement));
                        if (pElement != null)
                        {
                            CellData pData = new CellData(int.Parse((pSubIt as XmlElement).GetAttribute("col")) - 1, int.Parse((pSubIt as XmlElement).GetAttribute("row")) - 1);

                            // Width is applied when zero or more, so a missing width (-1) leaves
                            // the column as it is, while width="0" sets it to zero.
                            double dWidth = GetValue(pSubIt as XmlElement, "width");
                            if (dWidth >= 0)
                            {
                                SetColumnStyle(pTbl, pData, dWidth);
                            }

                            // align_vert is compared case-insensitively; a missing attribute gives
                            // "" and so a centred row. No height is passed here, so the row height
                            // is left alone at this step.
                            string sAlign = (pSubIt as XmlElement).GetAttribute("align_vert");
                            eReportAligment align = eReportAligment.Center;
                            if (sAlign.ToLower() == "top")
                            {
                                align = eReportAligment.Top;
                            }
                            else if (sAlign.ToLower() == "bottom")
                            {
                                align = eReportAligment.Bottom;
                            }

                            SetRowStyle(pTbl, pData, align);

                            Row pRow;
                            Cell pCell;

                            // Each cell first resets its row to automatic height and may then
                            // switch it to an exact height. The last cell handled in a row
                            // therefore decides that row's height rule.
                            if (pElement is DocumentObject)
                            {                                
                                pRow = PDFReportUtils.GetRow(pTbl, pData.FRowIndex);
                                /* important */
                                pRow.HeightRule = RowHeightRule.Auto;

                                pCell = GetCell(pTbl, pData);
                                if (pCell != null)
                                {
                                    int iMergeRight;
                                    // mergeright and mergedown are only set when they parse as
                                    // integers; a missing attribute leaves the cell unmerged.
                                    if (int.TryParse((pSubIt as XmlElement).GetAttribute("mergeright"), out iMergeRight))
                                    {
                                        pCell.MergeRight = iMergeRight;
                                    }

                                    int iMergeDown;
                                    if (int.TryParse((pSubIt as XmlElement).GetAttribute("mergedown"), out iMergeDown))
                                    {
                                        pCell.MergeDown = iMergeDown;
                                    }

                                    if (pElement is Image)
                                    {
                                        pCell.Add(pElement as Image);
                                    }
                                    else
                                    {
                                        // A positive height fixes the row at that many points.
                                        // Without it the row keeps the automatic rule set above
                                        // and grows with its content.
                                        double dHeight = GetValue(pSubIt as XmlElement, "height");
                                        if (dHeight > 0)
                                        {
                                            pRow.Height = dHeight;
                                            /* important */
                                            pRow.HeightRule = RowHeightRule.Exactly;
                                        }

                                        if (pElement is Table)
                                        {
                                            pCell.Elements.Add(pElement as Table);
                                        }
                                        else if (pElement is Paragraph)
                                        {
                                            pCell.Add(pElement as Paragraph);
                                        }
                                        else if (pElement is Chart)
                                        {
                                            pCell.Add(pElement as Chart);
                                        }
                                        else if (pElement is TextFrame)
                                        {
                                            pCell.Add(pElement as TextFrame);
                                        }
                                    }
                                }
                                else
                                {
                                    // A missing cell opens a modal message box showing the
                                    // zero-based column and row and the element's text. The
                                    // content is then dropped and processing goes on with the next
                                    // child.
                                    MessageBox.Show(string.Format("Achtung: Zelle [{0},{1}]' konnte nicht ermittelt werden (Inhalt: {2})!", pData.FColIndex, pData.FRowIndex, (pSubIt as XmlElement).InnerText));
                                }
                            }
                            else if (pElement is List<DocumentObject>)
                            {
                                // alle Elemente, Objekte untereinander in die Zelle platzieren, welche durch eine Iteration gebildet wurden
                                foreach (DocumentObject pDocIt in (pElement as List<DocumentObject>))
                                {
                                    // Entries of a txtlist fill successive rows of the same
                                    // column, starting at the given row. A txtlist at row="2" with
                                    // three entries fills zero-based rows 1, 2 and 3, and each of
                                    // those cells uses the same merge and height attributes.
                                    pRow = PDFReportUtils.GetRow(pTbl, pData.FRowIndex);
                                    /* important */
                                    pRow.HeightRule = RowHeightRule.Auto;

                                    pCell = GetCell(pTbl, pData);
                                    if (pCell != null)
                                    {
                                        int iMergeRight;
                                        if (int.TryParse((pSubIt as XmlElement).GetAttribute("mergeright"), out iMergeRight))
                                        {
                                            pCell.MergeRight = iMergeRight;
                                        }

                                        int iMergeDown;
                                        if (int.TryParse((pSubIt as XmlElement).GetAttribute("mergedown"), out iMergeDown))
                                        {
                                            pCell.MergeDown = iMergeDown;
                                        }

                                        if (pDocIt is Image)
                                        {
                                            pCell.Add(pDocIt as Image);
                                        }
                                        else
                                        {
                                            double dHeight = GetValue(pSubIt as XmlElement, "height");
                                            if (dHeight > 0)
                                            {
                                                pRow.Height = dHeight;
                                                /* important */
                                                pRow.HeightRule = RowHeightRule.Exactly;
                                            }

                                            if (pDocIt is Table)
                                            {
                                                pCell.Elements.Add(pDocIt as Table);
                                            }
                                            else if (pDocIt is Paragraph)
                                            {
                                                pCell.Add(pDocIt as Paragraph);
                                            }
                                            else if (pDocIt is Chart)
                                            {
                                                pCell.Add(pDocIt as Chart);
                                            }
                                            else if (pDocIt is TextFrame)
                                            {
                                                pCell.Add(pDocIt as TextFrame);
                                            }
                                        }
                                    }
                                    else
                                    {
                                        MessageBox.Show(string.Format("Achtung: Zelle [{0},{1}]' konnte nicht ermittelt werden (Inhalt: {2})!", pData.FColIndex, pData.FRowIndex, (pSubIt as XmlElement).InnerText));
                                    }

                                    // pData is created anew for each child element, so moving its
                                    // row here affects only the rest of this list.
                                    pData.FRowIndex++;
                                }
                            }
                        }
                    }
                }

                foreach (Column pIt in pTbl.Columns)
                {
                    // dTblMarging is 2, so left and right padding become 4 points. Top and bottom
                    // stay at 2 points.
                    pIt.LeftPadding = pIt.RightPadding = (Unit)((float)dTblMarging * 2);
                }
                foreach (Row pIt in pTbl.Rows)
                {
                    pIt.TopPadding = pIt.BottomPadding = dTblMarging;
                }

                return pTbl;
            }
            else if (pNode.Name == "img")
            {
                // The paragraph carries the alignment and font attributes, and the image is added
                // into it. The returned value is that paragraph, not the image.
                Paragraph pParagraph = GetParagraph(pNode);
                if (pParagraph != null)
                {
                    string sImgPath = pNode.GetAttribute("path");
                    // A path starting with "." is joined to the template's directory, for example
                    // "./logo.png" with directory "C:\t" gives "C:\t\./logo.png". Other paths are
                    // used as they stand, and no placeholders are resolved in them.
                    if (sImgPath.StartsWith("."))
                    {
                        sImgPath = Path.Combine(FTemplatePath, sImgPath);
                    }

                    // When the file does not exist the paragraph is still returned, without an
                    // image, so it takes up one empty line.
                    if (File.Exists(sImgPath))
                    {
                        Image pImg = pParagraph.AddImage(sImgPath);
                        double dHeight = GetValue(pNode, "height");
                        if (dHeight > 0)
                        {
                            pImg.Height = dHeight;
                        }
                    }
                }

                return pParagraph;
            }
            else if (pNode.Name == "txtline")
            {
                Paragraph pParagraph = GetParagraph(pNode);
                if (pParagraph != null)
                {
                    // The txt attribute goes through placeholder resolution, so "Page @title@"
                    // with the entry "@title@|Report" gives "Page Report".
                    pParagraph.AddText(GetTextAttribute(pNode, "txt"));
                }

                return pParagraph;
            }
            else if (pNode.Name == "para")
            {
                Paragraph pParagraph = GetParagraph(pNode);
                if (pParagraph != null)
                {
                    // Each visible <txt> child adds a run of text with its own formatting. Bold is
                    // tested first, so a child marked both bold and italic is set in bold only.
                    foreach (object pSubIt in pNode)
                    {
                        if (pSubIt is XmlElement)
                        {
                            if ((pSubIt as XmlElement).Name == "txt")
                            {
                                if (IsVisible(pSubIt as XmlElement))
                                {
                                    string sTxt = GetTextAttribute(pSubIt as XmlElement, "txt");
                                    if (GetFormat_IsBold(pSubIt as XmlElement))
                                    {
                                        pParagraph.AddFormattedText(TextFormat.Bold).AddText(sTxt);
                                    }
                                    else if (GetFormat_IsItalic(pSubIt as XmlElement))
                                    {
                                        pParagraph.AddFormattedText(TextFormat.Italic).AddText(sTxt);
                                    }
                                    else if (GetFormat_IsUnderline(pSubIt as XmlElement))
                                    {
                                        pParagraph.AddFormattedText(TextFormat.Underline).AddText(sTxt);
                                    }
                                    else
                                    {
                                        pParagraph.AddText(sTxt);
                                    }
                                }
                            }
                            else if (GetElement(pSubIt) is Paragraph pSub)
                            {
                                // A paragraph cannot hold a paragraph: the nested one's content
                                // goes in as formatted text with the nested font.
                                FormattedText pText = pParagraph.AddFormattedText(pSub.Format.Font.Clone());
                                foreach (DocumentObject pObj in pSub.Elements)
                                {
                                    pText.Elements.Add((DocumentObject)pObj.Clone());
                                }
                            }
                        }
                    }
                }

                return pParagraph;
            }
            else if (pNode.Name == "pageinfo")
            {
                // Adds the current page and total page count as fields that are filled in at
                // render time, giving text such as "3 / 10".
                Paragraph pParagraph = GetParagraph(pNode);
                if (pParagraph != null)
                {
                    pParagraph.AddPageField();
                    pParagraph.AddText(" / ");
                    pParagraph.AddNumPagesField();
                }

                return pParagraph;
            }
            else if (pNode.Name == "pagebreak")
            {
                // The break is always added to the main section, even when the element sits inside
                // a header, footer or table. Nothing is returned, so no other content is added.
                FMainContent.AddPageBreak();
            }
            else if (pNode.Name == "separator")
            {
                // brutal ... brauche halt einfach was für den Rand links /rechts
                MigraDoc.DocumentObjectModel.Tables.Table pTbl = new MigraDoc.DocumentObjectModel.Tables.Table();
                // One column and one row give a single cell whose shading forms a coloured bar.
                pTbl.AddColumn();
                pTbl.AddRow();
                string sFillcolor = pNode.GetAttribute("fillcolor");
                if (string.IsNullOrEmpty(sFillcolor))
                {
                    sFillcolor = "Transparent";
                }

                double dBorder = 1.5;
                // Passes four false flags, the same kind of array that GetTable fills from
                // bordervisibility.
                PDFReportUtils.SetBorderStyle(pTbl, sFillcolor, dBorder, new bool[4]);
                // Width defaults to 200 points when missing. The column is narrowed by twice the
                // border, so 200 gives 197.
                double dWidth = GetValue(pNode, "width");
                if (dWidth < 0)
                {
                    dWidth = 200;
                }
                Column pCol = PDFReportUtils.GetColumn(pTbl, 0);
                pCol.Width = dWidth - (2 * dBorder);
                /* important */
                pCol.LeftPadding = pCol.RightPadding = (Unit)1;

                pTbl.Shading.Color = PDFReportUtils.GetColor(sFillcolor);

                // The empty paragraph's font size sets the line height and so the thickness of the
                // bar. It defaults to 1 point.
                double dHeight = GetValue(pNode, "height");
                if (dHeight < 0)
                {
                    dHeight = 1;
                }

                Paragraph pParagraph = new Paragraph();
                pParagraph.Format.Font = new MigraDoc.DocumentObjectModel.Font(_sFontName, dHeight);

                PDFReportUtils.GetCell(pTbl, 0, 0).Add(pParagraph);

                return pTbl;
            }
            else if (pNode.Name == "txtlist")
            {
                List<DocumentObject> pTextList = new List<DocumentObject>();
                int iIndex = 0;

                // Visibility does not change between passes. A hidden txtlist gives an empty list,
                // and a visible one ends at the empty-text break, or after one pass without {x}.
                while (IsVisible(pNode))
                {
                    // Example: txt="@item{x}@" with the entries "@item0@|A" and "@item1@|B" gives
                    // paragraphs "A" and "B". At index 2, "@item2@" has no entry, so
                    // GetTextAttribute returns "" and the loop stops.
                    string sTxt = GetTextAttribute(pNode, "txt", iIndex);
                    if (string.IsNullOrEmpty(sTxt))
                    {
                        break;
                    }

                    Paragraph pParagraph = GetParagraph(pNode);
                    if (pParagraph != null)
                    {
                        pParagraph.AddText(sTxt);
                    }

                    pTextList.Add(pParagraph);

                    if (!pNode.GetAttribute("txt").Contains("{x}"))
                    {
                        break;
                    }

                    iIndex++;
                }

                return pTextList;
            }

            return null;
        }

        /// <summary>
        /// Resolves one token. "@$hex$@" becomes the Unicode character with that hex code point, so
        /// "@$41$@" gives "A"; int.Parse and ConvertFromUtf32 throw on invalid hex or code points.
        /// Any other token starting with "@" takes the value part of the first matching parameter
        /// entry. Anything else, including an unmatched key, comes back unchanged, and callers
        /// compare against the input to spot an unresolved key.
        /// </summary>
        private string GetValueFromId(string sID)
        {
            if (string.IsNullOrEmpty(sID))
            {
                return sID;
            }

            if (sID.StartsWith("@$") && sID.EndsWith("$@"))
            {
                string sTxt = sID.Substring(2, sID.Length - 4);
                int iValue = int.Parse(sTxt, System.Globalization.NumberStyles.HexNumber);
                return Char.ConvertFromUtf32(iValue).ToString();
            }

            if (sID.StartsWith("@"))
            {
                if (_pParameterList != null)
                {
                    foreach (string sIt in _pParameterList)
                    {
                        if (sIt.ToLower().StartsWith(sID.ToLower()))
                        {
                            // Only the part after the first '|' is returned, so for "@k@|a|b" the
                            // value is "a".
                            string[] sData = sIt.Split('|');
                            if (sData.Length > 1)
                            {
                                return sData[1];
                            }
                        }
                    }
                }
            }
            return sID;
        }

        /// <summary>
        /// Copies the attribute text and replaces each @...@ pair through GetValueFromId. A
        /// trailing '@' without its partner is dropped together with the text after it. With {x}
        /// the text becomes an iterator: the index replaces {x}, and any unresolved placeholder
        /// makes the whole result "". An iterator text with no '@' also gives "", because result is
        /// cleared and never refilled. A missing attribute gives "".
        /// </summary>
        private string GetTextAttribute(XmlElement pNode, string sAttName = "txt", int iIndex = 0)
        {
            if (pNode == null)
            {
                return "";
            }

            String sText = pNode.GetAttribute(sAttName);
            String result = sText;
            bool bIsIterator = false;

            if (sText.Contains("{x}"))
            {
                sText = sText.Replace("{x}", iIndex.ToString());
                bIsIterator = true;
                result = "";
            }

            if (sText.Contains("@"))
            {
                bool bIsSearch = false;
                string sElem = "";
                result = "";

                // Characters outside a placeholder go straight to result. Between two '@' they
                // collect in sElem, and the closing '@' triggers resolution and resets the search.
                foreach (char cIt in sText)
                {
                    if (!bIsSearch)
                    {
                        if (cIt == '@')
                        {
                            bIsSearch = true;
                            sElem = "@";
                        }
                        else
                        {
                            result += cIt;
                        }
                    }
                    else
                    {
                        if (cIt == '@')
                        {
                            sElem += cIt;

                            string sValue = GetValueFromId(sElem);
                            // For an iterator, an unresolved key means the list has run out, so ""
                            // is returned, and a txtlist loop ends on that empty string.
                            if (bIsIterator)
                            {
                                if (sValue == sElem)
                                { 
                                    return "";
                                }
                            }

                            result += sValue;

                            bIsSearch = false;
                            sElem = "";
                        }
                        else
                        {
                            sElem += cIt;
                        }
                    }
                }
                // Also returns "" for an iterator when the resolved result still contains the
                // whole substituted text.
                if (bIsIterator)
                {
                    if (result.Contains(sText))
                    {
                        return "";
                    }
                }
            }
            return result;
        }

        /// <summary>
        /// Parses a numeric attribute with British formatting, so "12.5" gives 12.5. A missing or
        /// unparseable value gives -1. Callers read a negative result, including an explicit
        /// negative value, as "not set", and some also ignore zero.
        /// </summary>
        private double GetValue(XmlElement pNode, string sAttribute)
        {
            if (pNode == null)
            {
                return -1;
            }

            double result;
            if (!double.TryParse(pNode.GetAttribute(sAttribute), System.Globalization.NumberStyles.Number, System.Globalization.CultureInfo.CreateSpecificCulture("en-GB"), out result))
            {
                int iValue;
                if (int.TryParse(pNode.GetAttribute(sAttribute), out iValue))
                {
                    result = iValue;
                }
                else
                {
                    result = -1;
                }
            }

            return result;
        }

        /// <summary>
        /// Builds an empty paragraph whose format comes from the element. align_hor is "center" or
        /// "right" (case-insensitive), otherwise left. fontsize must be an integer, so "10.5" falls
        /// back to 11. font falls back to the document font, and the bold, italic and underline
        /// flags apply to the whole paragraph.
        /// </summary>
        private Paragraph GetParagraph(XmlElement pNode)
        {
            if (pNode == null)
            {
                return null;
            }

            Paragraph pParagraph = new Paragraph();

            string sAlign_Horizontal = pNode.GetAttribute("align_hor");
            if (sAlign_Horizontal.ToLower() == "center")
            {
                pParagraph.Format.Alignment = ParagraphAlignment.Center;
            }
            else if (sAlign_Horizontal.ToLower() == "right")
            {
                pParagraph.Format.Alignment = ParagraphAlignment.Right;
            }
            else
            {
                pParagraph.Format.Alignment = ParagraphAlignment.Left;
            }

            string sTextColor = pNode.GetAttribute("txtcol");
            if (string.IsNullOrEmpty(sTextColor))
            {
                // This value goes to PDFReportUtils.GetColor when txtcol is missing or empty.
                sTextColor = "Blank";
            }

            int iTextSize;
            if (!int.TryParse(pNode.GetAttribute("fontsize"), out iTextSize))
            {
                iTextSize = 11;
            }

            string sFont = pNode.GetAttribute("font");
            if (string.IsNullOrEmpty(sFont))
            {
                sFont = _sFontName;
            }

            pParagraph.Format.Font = new MigraDoc.DocumentObjectModel.Font(sFont, iTextSize);
            pParagraph.Format.Font.Color = PDFReportUtils.GetColor(sTextColor);
            pParagraph.Format.Font.Bold = GetFormat_IsBold(pNode);
            pParagraph.Format.Font.Italic = GetFormat_IsItalic(pNode);
            pParagraph.Format.Font.Underline = GetFormat_IsUnderline(pNode) ? Underline.Single : Underline.None;

            return pParagraph;
        }

        /// <summary>
        /// Each of these three checks tests for the exact string "true", so "True" or "1" leaves
        /// the format off.
        /// </summary>
        private bool GetFormat_IsBold(XmlElement pNode)
        {
            if (pNode == null)
            {
                return false;
            }

            return pNode.GetAttribute("bold") == "true";
        }

        private bool GetFormat_IsItalic(XmlElement pNode)
        {
            if (pNode == null)
            {
                return false;
            }

            return pNode.GetAttribute("italic") == "true";
        }

        private bool GetFormat_IsUnderline(XmlElement pNode)
        {
            if (pNode == null)
            {
                return false;
            }

            return pNode.GetAttribute("underline") == "true";
        }

        /// <summary>
        /// Creates a table with the given number of columns and rows (1 when missing or
        /// non-numeric), sets its borders and optional fill, and keeps it together on one page when
        /// it fits. columns="0" gives a table with no columns, so GetCell finds no cells in it.
        /// </summary>
        private Table GetTable(XmlElement pNode)
        {
            if (pNode == null)
            {
                return null;
            }

            MigraDoc.DocumentObjectModel.Tables.Table pTbl = new MigraDoc.DocumentObjectModel.Tables.Table();

            int iCols;
            if (!int.TryParse(pNode.GetAttribute("columns"), out iCols))
            {
                iCols = 1;
            }
            while (pTbl.Columns.Count < iCols)
            {
                pTbl.AddColumn();
            }

            int iRows;
            if (!int.TryParse(pNode.GetAttribute("rows"), out iRows))
            {
                iRows = 1;
            }
            while (pTbl.Rows.Count < iRows)
            {
                pTbl.AddRow();
            }

            string sColor = pNode.GetAttribute("bordercol");
            // A missing border width gives 1 point.
            double dBorder = GetValue(pNode, "borderwidth");
            if (dBorder < 0)
            {
                dBorder = 1;
            }

            string sVisibility = pNode.GetAttribute("bordervisibility");
            // bordervisibility holds up to four characters, where '1' turns a flag on and any
            // other character turns it off. Positions beyond the string stay on, so "10" gives
            // true, false, true, true.
            bool[] bVisibilities = new bool[] { true, true, true, true };
            if (!string.IsNullOrEmpty(sVisibility))
            {
                for (int ii = 0; ii < bVisibilities.Length; ii++)
                {
                    if (sVisibility.Length > ii)
                    {
                        bVisibilities[ii] = sVisibility[ii] == '1';
                    }
                }
            }

            PDFReportUtils.SetBorderStyle(pTbl, sColor, dBorder, bVisibilities);

            string sFillColor = pNode.GetAttribute("fillcolor");
            if (!string.IsNullOrEmpty(sFillColor))
            {
                pTbl.Shading.Color = PDFReportUtils.GetColor(sFillColor);
            }

            pTbl.KeepTogether = true;

            return pTbl;
        }
        #endregion

        #region Document FillInfos Functions (Formel)

        /// <summary>
        /// Splits a visibility formula into tokens: it wraps the formula in brackets unless it
        /// starts with "(", puts spaces inside each bracket, splits on spaces and drops empty
        /// tokens. "!(1 IS 1)" becomes "(", "!", "(", "1", "IS", "1", ")", ")". An operand that
        /// contains spaces becomes several tokens.
        /// </summary>
        private List<string> GetFormelList(string sFormula)
        {
            List<string> pFormel = new List<string>();
            string sBuf = sFormula;
            if (sBuf.Length > 0)
            {
                if (sBuf[0] != '(') // umschliesende Klammern benötigt
                {
                    sBuf = "(" + sBuf + ")";
                }
            }

            sBuf = sBuf.Replace("(", "( ");
            sBuf = sBuf.Replace(")", " )");

            string[] sData = sBuf.Trim().Split(' ');

            foreach (string sIt in sData)
            {
                // "!(" sticks together after the space padding, so it is split into the operator
                // and its opening bracket.
                if (sIt == "!(")
                {
                    pFormel.Add("!");
                    pFormel.Add("(");
                }
                else if (sIt != "")
                {
                    pFormel.Add(sIt);
                }
            }

            return pFormel;
        }

        /// <summary>
        /// Reduces the token list in place. It repeatedly finds the leftmost bracket group holding
        /// two or three tokens, replaces it with GetFormelResult's value and starts scanning again
        /// from the front. "( 1 IS 1 )" becomes "1". When a group cannot be evaluated, or too few
        /// tokens are left after the anchor, the result is "".
        /// </summary>
        private string CalculateFormula(List<string> pFormel)
        {
            /*
                pFormel = (<OP1> <OPERATOR> <OP2>)
                z.B.: ( 1 == 1 )
                erzeuge ein Formelbaum (nicht Rekursiv)
            */

            int iAnchor = 0;                  // 0
            int iAnchor2 = iAnchor + 4;    // (<OP1>
                                           //  <OP1> <OPERATOR> <OP2>) --> alle Teile müssen vorhanden sein

            while (pFormel.Count > 1)
            {
                // Anzahl gültig
                if (pFormel.Count >= iAnchor2)
                {
                    string sAnchor = pFormel[iAnchor];		// "("
                    string sAnchor1 = pFormel[iAnchor2 - 1];	// ")" oder OP2
                    string sAnchor2 = "";					// OP2 oder ")"
                    if (pFormel.Count == (iAnchor2))
                    {
                        // ist letzte Formelteil, anchor2 gleich eins nach hinten verschieben
                        iAnchor2--;
                    }
                    else
                    {
                        sAnchor2 = pFormel[iAnchor2];		// OP2 oder ")"
                    }

                    // Fall 1: wenn in Anchor nur einzelne Werte stehen, sprich die Klammern den letzten Wert wird formel beendet
                    if (sAnchor == "(" && (sAnchor1 == ")" || sAnchor2 == ")"))
                    {
                        // Formel gültig wenn zwei optionen: 
                        // Fall 1: 3 Operanten (<OP1> <OPERATOR> <OP2>) --> 5 Slots anchor1 != ")"
                        // Fall 2: 2 Operanten (<OPERATOR> <OP1>) --> 4 Slots anchor1 = ")"

                        // which slot is the result
                        string sResult = "";
                        string sOp1 = "";
                        string sOperator = "";
                        string sOp2 = "";

                        // With ")" in the fourth slot the group is the unary form, for example "(
                        // ! 1 )", and the operator comes first.
                        if (sAnchor1 == ")") // case (<OPERATOR> <OP1>)
                        {
                            sOperator = pFormel[iAnchor + 1];
                            sOp1 = pFormel[iAnchor + 2];
                        }
                        else // cas (<OP1> <OPERATOR> <OP2>)
                        {
                            sOp1 = pFormel[iAnchor + 1];
                            sOperator = pFormel[iAnchor + 2];
                            sOp2 = pFormel[iAnchor + 3];
                        }

                        // get value
                        sResult = GetFormelResult(sOp1, sOperator, sOp2);
                        // An empty result, such as one from an unknown operator, leaves the group
                        // in place, and the scan moves one token to the right.
                        if (!string.IsNullOrEmpty(sResult))
                        {
                            pFormel[iAnchor] = sResult;

                            // The opening bracket slot now holds the result. The next four tokens
                            // (three for the unary form) are removed from the highest index down,
                            // so lower indices stay valid while removing.
                            int iDiv = 4;
                            if (sAnchor1 == ")")
                            {
                                iDiv--;
                            }

                            while (iDiv > 0)
                            {
                                int iIndex = iAnchor + iDiv;
                                if (pFormel.Count > iIndex)
                                {
                                    pFormel.RemoveAt(iIndex);
                                }

                                iDiv--;
                            }

                            // setze auf anfang zurück
                            iAnchor = 0;
                            iAnchor2 = iAnchor + 4;
                            continue;
                        }
                    }
                    // wert liegt noch nicht vor
                    iAnchor++;

                }
                else
                {
                    // nicht mehr genügend in den verfügbaren elementen enthalten
                    return "";
                }

                iAnchor2 = iAnchor + 4;
            }

            // endresultat, oder global formel KO
            if (pFormel.Count == 1)
            {
                // A single remaining token is the value of the whole formula; any other count
                // means it could not be reduced.
                return pFormel[0];
            }
            else
            {
                return "";
            }
        }

        /// <summary>
        /// Evaluates one operation and returns "1" or "0", or "" for an unknown operator. Both
        /// operands go through GetValueFromId first. STARTSWITH and CONTAINS ignore case; IS and
        /// NOT compare exactly.
        /// </summary>
        private string GetFormelResult(string sOp1, string sOperator, string sOp2)
        {
            string sVal1 = GetValueFromId(sOp1);
            string sVal2 = GetValueFromId(sOp2);

            if (sOperator == "STARTSWITH")
            {
                if (!(sVal1.ToLower().StartsWith(sVal2.ToLower())))
                {
                    return "0";
                }
                else
                {
                    return "1";
                }
            }

            if (sOperator == "CONTAINS")
            {
                if (!(sVal1.ToLower().Contains(sVal2.ToLower())))
                {
                    return "0";
                }
                else
                {
                    return "1";
                }
            }

            if (sOperator == "IS")
            {
                if (!(sVal1 == sVal2))
                {
                    return "0";
                }
                else
                {
                    return "1";
                }
            }

            if (sOperator == "NOT")
            {
                if (!(sVal1 != sVal2))
                {
                    return "0";
                }
                else
                {
                    return "1";
                }
            }

            // When both values parse as English-culture numbers they are compared numerically, so
            // "10" > "9" gives "1". Otherwise string.Compare orders them by the current culture's
            // string order.
            if (sOperator == ">" || sOperator == "<" || sOperator == ">=" || sOperator == "<=")
            {
                double dVal1, dVal2;
                if (double.TryParse(sVal1, System.Globalization.NumberStyles.Any, new CultureInfo("en"), out dVal1) && double.TryParse(sVal2, System.Globalization.NumberStyles.Any, new CultureInfo("en"), out dVal2))
                {
                    switch (sOperator)
                    {
                        case ">":
                            if (!(dVal1 > dVal2))
                            {
                                return "0";
                            }
                            break;
                        case "<":
                            if (!(dVal1 < dVal2))
                            {
                                return "0";
                            }
                            break;
                        case ">=":
                            if (!(dVal1 >= dVal2))
                            {
                                return "0";
                            }
                            break;
                        case "<=":
                            if (!(dVal1 <= dVal2))
                            {
                                return "0";
                            }
                            break;
                    }

                    return "1";
                }
                else
                {
                    int compVal = string.Compare(sVal1, sVal2);
                    switch (sOperator)
                    {
                        case ">":
                            if (!(compVal > 0))
                            {
                                return "0";
                            }
                            break;
                        case "<":
                            if (!(compVal < 0))
                            {
                                return "0";
                            }
                            break;
                        case ">=":
                            if (!(compVal >= 0))
                            {
                                return "0";
                            }
                            break;
                        case "<=":
                            if (!(compVal <= 0))
                            {
                                return "0";
                            }
                            break;
                    }

                    return "1";
                }
            }


            // The unary "!" gives "1" only when its value is exactly "0"; any other value gives
            // "0".
            if (sOperator == "!")
            {
                if (!(sVal1 == "0"))
                {
                    return "0";
                }
                else
                {
                    return "1";
                }
            }

            // AND and OR read the operand strings themselves: "0" counts as false and anything
            // else as true. Results of groups reduced earlier are already "0" or "1".
            if (sOperator == "AND" || sOperator == "&&" || sOperator == "OR" || sOperator == "||")
            {
                bool bVal1 = sOp1 == "0" ? false : true;
                bool bVal2 = sOp2 == "0" ? false : true;

                if (sOperator == "AND" || sOperator == "&&")
                {
                    if (!(bVal1 && bVal2))
                    {
                        return "0";
                    }
                    else
                    {
                        return "1";
                    }
                }
                else if (sOperator == "OR" || sOperator == "||")
                {
                    if (!(bVal1 || bVal2))
                    {
                        return "0";
                    }
                    else
                    {
                        return "1";
                    }
                }
            }

            return "";
        }

        private bool IsVisible(XmlElement pNode)
        {
            if (pNode == null)
            {
                return false;
            }

            string sFormula = pNode.GetAttribute("visible");
            if (string.IsNullOrEmpty(sFormula))
            {
                return true;
            }

            List<string> pFormelList = GetFormelList(sFormula);
            string result = CalculateFormula(pFormelList);

            if (result == "1")
            {
                return true;
            }
            else if (result == "0")
            {
                return false;
            }

            return true; // keine Auswertung true
        }
        #endregion
    }
}
