Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text

''' <summary>
''' UI texts in the active language: 1 German, 2 French, 3 English (language menu of mdivc).
''' The German text is the default each caller passes; the other languages come from the text file
''' Language\VCModul.lng beside the program. Its lines are
''' ID [Tab] Deutsch [Tab] Français [Tab] English; lines starting with # are comments. The German
''' column is for the translator only, except where the caller's default starts with "?" (a
''' placeholder, e.g. "?Prüfung"): then German, too, comes from the file. An ID or language without
''' text gives the caller's default.
''' All instances share the texts and the active language.
''' </summary>
Public Class LanguageUtils

    Public Const C_LngGerman As Short = 1
    Public Const C_LngFrench As Short = 2
    Public Const C_LngEnglish As Short = 3
    Public Const C_LngFile As String = "VCModul.lng"

    Private Shared _iActiveLanguage As Short = C_LngGerman
    Private Shared _Texts As Dictionary(Of String, String()) = Nothing

    ''' <param name="bLoad">True loads the language file (again); False uses the texts already loaded.</param>
    Public Sub New(ByVal bLoad As Boolean)
        If bLoad OrElse _Texts Is Nothing Then
            _Texts = LoadTexts(GetLanguageFile())
        End If
    End Sub

    Public Shared Function GetLanguageFile() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language", C_LngFile)
    End Function

    ''' <summary>
    ''' Reads the language file; a missing file gives no texts, so every text stays German.
    ''' </summary>
    Public Shared Function LoadTexts(ByVal sFile As String) As Dictionary(Of String, String())
        Dim texts As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
        If Not File.Exists(sFile) Then Return texts

        For Each sLine As String In File.ReadAllLines(sFile, Encoding.UTF8)
            If sLine.Trim() = "" OrElse sLine.StartsWith("#") Then Continue For
            Dim sFields As String() = sLine.Split(ControlChars.Tab)
            texts(sFields(0).Trim()) = sFields
        Next
        Return texts
    End Function

    ''' <summary>
    ''' Text of id in the active language, followed by sExtra.
    ''' </summary>
    ''' <param name="id">number or name of the text</param>
    ''' <param name="sDefault">German text</param>
    Public Shared Function GetItem(ByVal id As Object, ByVal sDefault As String, Optional ByVal sExtra As String = "") As String
        Dim sText As String = sDefault
        Dim sFields As String() = Nothing

        ' FLanguageUtils.GetItem does not evaluate FLanguageUtils, so the texts may not be loaded yet.
        If _Texts Is Nothing Then _Texts = LoadTexts(GetLanguageFile())
        If (_iActiveLanguage <> C_LngGerman OrElse Left(sDefault, 1) = "?") AndAlso _Texts.TryGetValue(CStr(id), sFields) Then
            If sFields.Length > _iActiveLanguage AndAlso sFields(_iActiveLanguage) <> "" Then
                sText = sFields(_iActiveLanguage)
            End If
        End If
        Return sText & sExtra
    End Function

    ''' <summary>
    ''' Switches the language; a number outside 1 to 3 selects German.
    ''' </summary>
    Public Shared Sub ChangeLng(ByVal iLng As Short)
        If iLng < C_LngGerman Or iLng > C_LngEnglish Then iLng = C_LngGerman
        _iActiveLanguage = iLng
    End Sub

    Public Shared Function ActivelanguageNr() As Short
        Return _iActiveLanguage
    End Function

End Class
