Imports System.IO

Namespace Mote

    ''' <summary>
    ''' Gerätekonfiguration der Kundenliste (Feld "Ger"): bekannte Gerätenamen mit ihrem Typ. Typ 1
    ''' hat die zusammengefasste Kanalnummerierung (3 -> 7, 4 -> 34, 5 -> 56, siehe KundenTyp).
    ''' Gelesen aus MOTE_GER.CSV ("Name;TypNr") im Ordner Global der Programmdaten, sonst aus der
    ''' mitgelieferten Datei neben dem Programm; diese enthält die Geräte der Filter
    ''' MoTeKuLi.C_VCModul_Filter und C_TDSModul_Filter, alle mit Typ 0.
    ''' </summary>
    Public Class GerCFG

        Private Const C_GerCfgDateiName As String = "MOTE_GER.CSV"

        Public Class GerEintrag
            Public Property Name As String = ""
            Public Property TypNr As Short = 0
        End Class

        Private ReadOnly _pGeraete As New List(Of GerEintrag)

        Public Sub New()
            Dim sFile As String = Path.Combine(PathUtils.GetGlobalDataDir(), "Global", C_GerCfgDateiName)
            If Not File.Exists(sFile) Then sFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, C_GerCfgDateiName)
            If Not File.Exists(sFile) Then
                MyLogging.WriteLog("Gerätekonfiguration nicht gefunden: " & sFile, "INFO")
                Exit Sub
            End If

            Try
                For Each sLine As String In File.ReadAllLines(sFile, System.Text.Encoding.Default)
                    Dim sFelder() As String = sLine.Split(";"c)
                    Dim iTyp As Short
                    ' Kopfzeile und Zeilen ohne gültigen Typ werden übergangen.
                    If sFelder.Length < 2 OrElse sFelder(0).Trim() = "" OrElse Not Short.TryParse(sFelder(1).Trim(), iTyp) Then Continue For
                    _pGeraete.Add(New GerEintrag With {.Name = sFelder(0).Trim(), .TypNr = iTyp})
                Next
            Catch ex As Exception
                MyLogging.WriteExceptionLog(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Entry at index iGerIdx (from GerNameToIndex).
        ''' </summary>
        Public ReadOnly Property EGer(ByVal iGerIdx As Short) As GerEintrag
            Get
                Return _pGeraete(iGerIdx)
            End Get
        End Property

        ''' <summary>
        ''' Index of the device name (ignoring case and trailing blanks), -1 if it is unknown.
        ''' </summary>
        Public Function GerNameToIndex(ByVal sName As String) As Short
            If sName Is Nothing Then Return -1
            For i As Integer = 0 To _pGeraete.Count - 1
                If String.Equals(_pGeraete(i).Name, sName.Trim(), StringComparison.OrdinalIgnoreCase) Then Return CShort(i)
            Next
            Return -1
        End Function

    End Class

End Namespace
