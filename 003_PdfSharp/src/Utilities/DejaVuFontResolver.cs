using System.IO;
using PdfSharp.Fonts;

namespace Utilities
{
    /// <summary>
    /// Font source where the platform has none for PDFsharp (Linux): every family is drawn with
    /// DejaVu Sans from Debian's fonts-dejavu-core package. That package has no italic faces, so
    /// italic is simulated.
    /// </summary>
    public class DejaVuFontResolver : IFontResolver
    {
        private const string C_FontFolder = "/usr/share/fonts/truetype/dejavu";

        public FontResolverInfo ResolveTypeface(string familyName, bool bIsBold, bool bIsItalic)
        {
            return new FontResolverInfo(bIsBold ? "DejaVuSans-Bold" : "DejaVuSans", false, bIsItalic);
        }

        public byte[] GetFont(string sFaceName)
        {
            return File.ReadAllBytes(Path.Combine(C_FontFolder, sFaceName + ".ttf"));
        }
    }
}
