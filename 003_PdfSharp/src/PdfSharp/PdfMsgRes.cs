/*
 * Returns each user-facing message string in German or in the default English text. The language
 * is chosen from the current culture's three-letter ISO language name every time a getter runs. No
 * state is kept, so a culture change between calls takes effect at once. Two messages carry a {0}
 * placeholder to be filled by formatting.
 */
using System.Globalization;

namespace PdfSharp
{
    /// <summary>
    /// Maintains messages for different languages.
    /// </summary>
    public static class PdfMsgRes
    {
        /// <summary>
        /// Gets the language identifier for the current culture.
        /// </summary>
        static LangId GetCurrentCultureId()
        {
            // The match is exact and ordinal, so only the code "deu" selects German; for example,
            // German cultures such as de-DE report "deu", while every other language falls back to
            // Default.
            if (CultureInfo.CurrentCulture.ThreeLetterISOLanguageName.Equals("deu"))
                return LangId.German;
            return LangId.Default;
        }

        public static string GetSampleMessage1()
        {
            if (GetCurrentCultureId() == LangId.German)
                return "Das ist Beispielnachricht 1 (de).";
            else
                return "This is sample message 1 (2.0).";
        }

        public static string GetSampleMessage2()
        {
            // Both language variants keep the same {0} placeholder, so one format argument fits
            // whichever text is returned.
            if (GetCurrentCultureId() == LangId.German)
                return "Das ist Beispielnachricht 2: {0}.";
            else
                return "This is sample message 2: {0}.";
        }

        public static string GetNameMustStartWithSlash()
        {
            if (GetCurrentCultureId() == LangId.German)
              return "Ein PDF-Name muss mit einem Schrägstrich ('/') beginnen.";
            else
              return "A PDF name must start with a slash ('/').";
        }

        public static string GetUserOrOwnerPasswordRequired()
        {
          if (GetCurrentCultureId() == LangId.German)
            return "Zum Verschlüsseln des Dokuments muß ein Kennwort zum Öffnen (UserPassword) oder ein Berechtigungskennwort (OwnerPassword) gesetzt sein.";
          else
            return "At least a user or an owner password is required to encrypt the document.";
        }

        public static string GetUnexpectedToken()
        {
            // As in sample message 2, both variants carry {0}, here for the token text.
            if (GetCurrentCultureId() == LangId.German)
                return "Token '{0}' wird an dieser Stelle nicht erwartet.";
            else
                return "Token '{0}' was not expected.";
        }

        public static string GetUnknownEncryption()
        {
          if (GetCurrentCultureId() == LangId.German)
            return "Das PDF Dokument ist mit einer von PDFsharp nicht unterstützten Verschlüsselung geschützt.";
          else
            return "The PDF document is protected with an encryption not supported by PDFsharp.";
        }
    }
}
