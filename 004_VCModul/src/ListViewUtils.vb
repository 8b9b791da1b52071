' Builds the column layout of a ListView that shows logged device data, turns hex status text
' stored in a row's subitems into tooltip text, finds the column under a point and writes subitem
' text. InitColumnHeaderForData creates the columns through AddLvColumn in this order: ONr,
' Datum/Zeit, a zero-width Ges-Bit column, then for each channel a zero-width KBit column, a value
' column and a unit column. GetItemStatusToolTip reads those hidden status cells. It takes either
' the overall status cell whose index the caller passes or, for a channel column, the cell just to
' its left, and decodes bits with IsBitTrue and the low byte with GetZSTNotification. Tooltip
' texts go through an optional LanguageUtils and fall back to the German text written in the code.
Imports System.Runtime.InteropServices

Public Class ListViewUtils

    ''' <summary>
    ''' Returns the new column's index, or -1 when no list is given. The name is set after Add
    ''' because it embeds that index, so the third column of a list named lvData becomes
    ''' lvData_col_2.
    ''' </summary>
    Private Shared Function AddLvColumn(ByVal lv As ListView, ByVal sTxt As String, ByVal iWidth As Integer, ByVal txtAlign As HorizontalAlignment) As Integer
        If lv Is Nothing Then Return -1

        Dim cch As New ColumnHeader
        cch.Text = sTxt
        cch.Width = iWidth
        cch.TextAlign = txtAlign
        Dim iIndex As Integer = lv.Columns.Add(cch)
        cch.Name = String.Format("{0}_col_{1}", lv.Name, iIndex)
        Return iIndex

    End Function

    ''' <summary>
    ''' Rebuilds all columns from scratch, so any earlier layout is lost. A channel count of zero or
    ''' less gives the fixed six-column layout for the case without a device; otherwise the layout
    ''' depends on sGerTyp and iKanalCnt. The result is True once any column exists, which both
    ''' paths ensure whenever a list is passed.
    ''' </summary>
    Public Shared Function InitColumnHeaderForData(ByVal lv As ListView, ByVal sGerTyp As String, ByVal iKanalCnt As Short) As Boolean
        If lv Is Nothing Then Return False

        lv.Columns.Clear()
        If iKanalCnt <= 0 Then
            'kein Gerät ausgewählt, initial 
            AddLvColumn(lv, "ONr", 50, HorizontalAlignment.Left)
            AddLvColumn(lv, "Datum/Zeit", 135, HorizontalAlignment.Center)
            AddLvColumn(lv, "Meld.Nr.", 60, HorizontalAlignment.Right)
            AddLvColumn(lv, "Kanal", 50, HorizontalAlignment.Right)
            AddLvColumn(lv, "ONr.ZSTA", 70, HorizontalAlignment.Right)
            AddLvColumn(lv, "Meldungstext", 250, HorizontalAlignment.Left)
            Return (lv.Columns.Count > 0)
        End If
        Dim lsKanalTxt As New List(Of String) 'die Kanaltexte je nach Gerätetyp

        ' Every channel first gets a numbered default label, and the device type below overrides
        ' labels by position. Each override checks Count first, so a smaller channel count only
        ' renames channels that exist: VC3 with three channels yields Vn, VnStör, Vb.
        For i As Int16 = 1 To iKanalCnt
            lsKanalTxt.Add(String.Format("Kanal {0}", i))
        Next i
        Select Case sGerTyp
            Case "KMU"
                If lsKanalTxt.Count > 0 Then lsKanalTxt(0) = "Vn"
                If lsKanalTxt.Count > 1 Then lsKanalTxt(1) = "VnStör"
                If lsKanalTxt.Count > 2 Then lsKanalTxt(2) = "Vb"
                If lsKanalTxt.Count > 3 Then lsKanalTxt(3) = "VbStör"
                If lsKanalTxt.Count > 4 Then lsKanalTxt(4) = "VOrg"
                If lsKanalTxt.Count > 5 Then lsKanalTxt(5) = "E"
                If lsKanalTxt.Count > 6 Then lsKanalTxt(6) = "EStör"
                If lsKanalTxt.Count > 7 Then lsKanalTxt(7) = "Vref"
                If lsKanalTxt.Count > 8 Then lsKanalTxt(8) = "VrefOrg"
                If lsKanalTxt.Count > 9 Then lsKanalTxt(9) = "Druck"
                If lsKanalTxt.Count > 10 Then lsKanalTxt(10) = "Temp."
                If lsKanalTxt.Count > 11 Then lsKanalTxt(11) = "Z-Zahl"
                If lsKanalTxt.Count > 12 Then lsKanalTxt(12) = "ho.n"
            ' VC3 and TC2 share most labels, but TC2 renames only the sixth channel to Eingang 2.
            ' Its seventh channel therefore keeps the default Kanal 7, while VC3 gets EStör there.
            Case "VC3", "TC2"
                If lsKanalTxt.Count > 0 Then lsKanalTxt(0) = "Vn"
                If lsKanalTxt.Count > 1 Then lsKanalTxt(1) = "VnStör"
                If lsKanalTxt.Count > 2 Then lsKanalTxt(2) = "Vb"
                If lsKanalTxt.Count > 3 Then lsKanalTxt(3) = "VbStör"
                If lsKanalTxt.Count > 4 Then lsKanalTxt(4) = "VOrg"
                If sGerTyp = "VC3" Then
                    If lsKanalTxt.Count > 5 Then lsKanalTxt(5) = "E"
                    If lsKanalTxt.Count > 6 Then lsKanalTxt(6) = "EStör"
                Else
                    If lsKanalTxt.Count > 5 Then lsKanalTxt(5) = "Eingang 2"
                End If
                If lsKanalTxt.Count > 7 Then lsKanalTxt(7) = "Druck"
                If lsKanalTxt.Count > 8 Then lsKanalTxt(8) = "Temp."
                If lsKanalTxt.Count > 9 Then lsKanalTxt(9) = "Z-Zahl"
            Case "VCC"
                If lsKanalTxt.Count > 0 Then lsKanalTxt(0) = "Vn"
                If lsKanalTxt.Count > 1 Then lsKanalTxt(1) = "VnStör"
                If lsKanalTxt.Count > 2 Then lsKanalTxt(2) = "Vb"
                If lsKanalTxt.Count > 3 Then lsKanalTxt(3) = "VbStör"
                If lsKanalTxt.Count > 4 Then lsKanalTxt(4) = "VOrg"
                If lsKanalTxt.Count > 5 Then lsKanalTxt(5) = "E"
                If lsKanalTxt.Count > 6 Then lsKanalTxt(6) = "EStör"
                If lsKanalTxt.Count > 7 Then lsKanalTxt(7) = "Druck"
                If lsKanalTxt.Count > 8 Then lsKanalTxt(8) = "Temp."
                If lsKanalTxt.Count > 9 Then lsKanalTxt(9) = "Z-Zahl"
                If lsKanalTxt.Count > 10 Then lsKanalTxt(10) = "ho.n"
            ' MC2 keeps the default labels for its first two channels and renames only the third
            ' and fourth.
            Case "MC2"
                If lsKanalTxt.Count > 2 Then lsKanalTxt(2) = "Druck"
                If lsKanalTxt.Count > 3 Then lsKanalTxt(3) = "Temp."
            Case "MCO", "TDS"
                'nix zu tun
            Case Else
                ' An unknown type is reported, but the columns are still built with the default
                ' numbered labels.
                MsgBox("Gerät " & sGerTyp & " nicht bekannt!", MsgBoxStyle.Exclamation, "Unbekanntes Gerät!")
        End Select
        ' Spaltenüberschrift "ONr" 
        AddLvColumn(lv, "ONr", 50, HorizontalAlignment.Center)
        AddLvColumn(lv, "Datum/Zeit", 135, HorizontalAlignment.Center)
        ' Width 0 hides the Ges-Bit and KBit columns while they still hold the status text that
        ' GetItemStatusToolTip decodes.
        Dim iStr As Short = 0
        AddLvColumn(lv, "Ges-Bit", iStr, HorizontalAlignment.Center)
        ' Each channel adds three columns (status, value, unit) after the three leading ones, so
        ' ten channels give 3 + 30 = 33 columns. A value column at index c has its status in
        ' column c - 1.
        For i As Int16 = 1 To CShort(lsKanalTxt.Count)
            AddLvColumn(lv, "KBit", iStr, HorizontalAlignment.Right)
            Dim sTxt As String = lsKanalTxt.Item(i - 1)
            AddLvColumn(lv, sTxt, 80, HorizontalAlignment.Right)
            AddLvColumn(lv, "Einh.", 40, HorizontalAlignment.Left)
        Next
        Return (lv.Columns.Count > 0)

    End Function

    ''' <summary>
    ''' Builds tooltip text for one cell of a data row. An empty string comes back when no item is
    ''' given or the column is negative. Any exception during decoding is logged and the text built
    ''' so far is returned. Parts are joined with " | ".
    ''' </summary>
    Public Shared Function GetItemStatusToolTip(ByVal lvItem As ListViewItem, ByVal iColumn As Int32, ByVal iGesStatusIndex As Int32, ByVal pLangUtil As LanguageUtils) As String
        Dim sToolTip As String = ""
        If lvItem Is Nothing Then Return sToolTip
        If iColumn < 0 Then Return sToolTip

        Try
            Dim iStatus As Int32 = 0
            Dim sSepartor As String = " | "
            Dim sTxt As String = ""
            Dim sMnemonic As String = ""
            ' The leading columns, and any column before the overall status index, show the
            ' overall status; later columns show the status of their own channel.
            If iColumn < 4 OrElse iColumn < iGesStatusIndex Then
                'get ZST tooltip
                If iGesStatusIndex < lvItem.SubItems.Count Then
                    sMnemonic = lvItem.SubItems(iGesStatusIndex).Text
                    ' A trailing @ marks the cell and is not part of the hex value.
                    If sMnemonic.EndsWith("@") Then sMnemonic = sMnemonic.Substring(0, sMnemonic.Length - 1)
                    ' The & suffix makes Val read the digits as a Long, so 8000 gives 32768 and
                    ' bits 8 to 15 test on a positive value.
                    iStatus = CInt(Val("&H" + sMnemonic + "&"))
                End If
                ' The low byte picks the notification text and bits 8 to 15 add flags. Cell text
                ' 10E gives 270, 270 Mod 256 = 14 selects Netzausfall, and bit 8 adds MP1, giving
                ' "Netzausfall MP1".
                sToolTip = GetZSTNotification(iStatus Mod 256)
                If IsBitTrue(iStatus, 8) Then sToolTip = sToolTip & " MP1" 'normal kein Text 
                If IsBitTrue(iStatus, 9) Then
                    sTxt = "Meldungen in"
                    ' Each text is replaced through the language utility when one is passed, with
                    ' the German text in the code as the default. Bits 9 and 11 share the same
                    ' text id and differ only by the MP1 or MP2 suffix.
                    If pLangUtil IsNot Nothing Then
                        sTxt = pLangUtil.GetItem(7457, sTxt, "")
                    End If
                    sToolTip = sToolTip & String.Format("{0}{1}", sSepartor, sTxt & " MP1")
                End If
                If IsBitTrue(iStatus, 10) Then sToolTip = sToolTip & sSepartor & "MP2"
                If IsBitTrue(iStatus, 11) Then
                    sTxt = "Meldungen in"
                    If pLangUtil IsNot Nothing Then
                        sTxt = pLangUtil.GetItem(7457, sTxt, "")
                    End If
                    sToolTip = sToolTip & String.Format("{0}{1}", sSepartor, sTxt & " MP2")
                End If
                If IsBitTrue(iStatus, 12) Then
                    sTxt = "TW"
                    If pLangUtil IsNot Nothing Then
                        sTxt = pLangUtil.GetItem(7460, sTxt, "")
                    End If
                    sToolTip = sToolTip & String.Format("{0}{1}", sSepartor, sTxt)
                End If
                If IsBitTrue(iStatus, 13) Then
                    sTxt = "Meldungen in Tag"
                    If pLangUtil IsNot Nothing Then
                        sTxt = pLangUtil.GetItem(7461, sTxt, "")
                    End If
                    sToolTip = sToolTip & String.Format("{0}{1}", sSepartor, sTxt)
                End If
                If IsBitTrue(iStatus, 14) Then
                    sTxt = "Monat"
                    If pLangUtil IsNot Nothing Then
                        sTxt = pLangUtil.GetItem(7462, sTxt, "")
                    End If
                    sToolTip = sToolTip & String.Format("{0}{1}", sSepartor, sTxt)
                End If
                If IsBitTrue(iStatus, 15) Then
                    sTxt = "Meldungen in Monat"
                    If pLangUtil IsNot Nothing Then
                        sTxt = pLangUtil.GetItem(7463, sTxt, "")
                    End If
                    sToolTip = sToolTip & String.Format("{0}{1}", sSepartor, sTxt)
                End If
                'get ZST tooltip end
            Else
                'get Channel tooltip
                sMnemonic = lvItem.SubItems(iColumn - 1).Text
                If sMnemonic.EndsWith("@") Then sMnemonic = sMnemonic.Substring(0, sMnemonic.Length - 1)
                ' Without the & suffix, Val gives the 16-bit value, so four hex digits with the
                ' top bit set come out negative; Case -128 below depends on that.
                iStatus = CInt(Val("&H" + sMnemonic))
                ' Bit 0 decides between OK and !, and bit 1 adds the note that the entry concerns
                ' the channel.
                If IsBitTrue(iStatus, 0) Then
                    sToolTip = "OK"
                Else
                    sToolTip = "!"
                End If
                If IsBitTrue(iStatus, 1) Then
                    sTxt = "Meldung betrifft Kanal"
                    If pLangUtil IsNot Nothing Then
                        sTxt = pLangUtil.GetItem(3467, sTxt, "")
                    End If
                    sToolTip = sToolTip & String.Format("{0}{1}", sSepartor, sTxt)
                End If

                ' The high byte is a single code rather than a set of flags. For 0301, the value
                ' is 769, bit 0 adds OK, and 769 >> 8 = 3 adds Festwert, so the tooltip reads "OK
                ' | Festwert". Codes not listed add nothing.
                iStatus = iStatus >> 8
                sTxt = ""
                Select Case iStatus
                    Case 1
                        sTxt = "gestoppt"
                        If pLangUtil IsNot Nothing Then
                            sTxt = pLangUtil.GetItem(3468, sTxt, "")
                        End If
                    Case 2
                        sTxt = "Ersatzwert"
                        If pLangUtil IsNot Nothing Then
                            sTxt = pLangUtil.GetItem(3469, sTxt, "")
                        End If
                    Case 3
                        sTxt = "Festwert"
                        If pLangUtil IsNot Nothing Then
                            sTxt = pLangUtil.GetItem(3470, sTxt, "")
                        End If
                    Case 4
                        sTxt = "gehaltener Wert"
                        If pLangUtil IsNot Nothing Then
                            sTxt = pLangUtil.GetItem(3471, sTxt, "")
                        End If
                    Case &H80
                        sTxt = "Grenzwertverletzung"
                        If pLangUtil IsNot Nothing Then
                            sTxt = pLangUtil.GetItem(3472, sTxt, "")
                        End If
                    ' Reached through the negative parse. For example, "8000" gives -32768,
                    ' and -32768 >> 8 = -128.
                    Case -128
                        sTxt = "Kanal deaktiviert"
                        If pLangUtil IsNot Nothing Then
                            sTxt = pLangUtil.GetItem(3473, sTxt, "")
                        End If
                    Case Else
                        'nicht Brauchen
                End Select
                If sTxt <> "" Then
                    sToolTip = sToolTip & String.Format("{0}{1}", sSepartor, sTxt)
                End If
                'get Channel tooltip end
            End If

        Catch ex As Exception
            ' Logging instead of rethrowing keeps tooltip display from failing, and the partly
            ' built text is still returned.
            MyLogging.WriteExceptionLog(ex)
        End Try
        Return sToolTip

    End Function

    ''' <summary>
    ''' Maps a code from 0 upward to its notification text; empty entries mean no text for that
    ''' code.
    ''' </summary>
    Private Shared Function GetZSTNotification(ByVal iBit As Integer) As String
        Dim sZSTTexte As String() = New String() _
        {"Nicht verwendet",
          "Messperiode",
          "",
          "",
          "",
          "",
          "",
          "Uhr verstellen nach Verstellen >1% <3%",
          "Uhr-Stellen vor Verstellen >3%",
          "Uhr-Stellen nach Verstellen >3%",
          "Zählerstand-Stellen vor Verstellen, Kanal-Nr in Knr",
          "Zählerstand-Stellen nach Verstellen, Kanal-Nr in Knr",
          "Eichschloss AUF",
          "Eichschloss ZU",
          "Netzausfall",
          "Netzwiederkehr",
          "Batterieausfall",
          "Batteriewiederkehr",
          "Parameteränderung, zugeh. Kanal-Nr in Knr",
          "Parameter remanent sichern",
          "Revisionsschloss AUF",
          "Revisionsschloss ZU",
          "Falscher CRC in PAR-RAM erkannt",
          "Falscher CRC in FLASH (Archiv-CRC-Fehler) erkannt",
          "eichpflichtiges Logbuch 80% voll",
          "eichpflichtiges Logbuch voll",
          "Logbucheinträge quittiert",
          "Logbuch gelöscht",
          "Signalgeberwechsel vor Wechsel, Kanal-Nr in Knr",
          "Signalgeberwechsel nach Wechsel, Kanal-Nr in Knr",
          "Signalgeberausfall(Timeout) und übergeordnetes Timeout",
          "Signalgeberwiederkehr(Timeout)/übergeordnetes Timeout",
          "Frei",
          "Batteriewarnung <= 5% Beginn",
          "Batteriewarnung <= 5% Ende",
          "Neustart, Ursache im Text codiert",
          "Flash-Schreib-/Lese-Fehler, Position im Text codiert",
          "Flash wurde getestet, Ergebnis im Text",
          "Zählerstandsarchiv gelöscht",
          "Daten (MWS) vorbelegt",
          "",
          "",
          "CRC Fehler in Firmware",
          "",
          "",
          "",
          "",
          "",
          "",
          "",
          "P < Pmin Beginn",
          "P < Pmin Ende",
          "P > Pmax Beginn",
          "P > Pmax Ende",
          "P - Sensor Beginn",
          "P - Sensor Ende",
          "T < Tmin Beginn",
          "T < Tmin Ende",
          "T > Tmax Beginn",
          "T > Tmax Ende",
          "T - Sensor Beginn",
          "T - Sensor Ende",
          "Batt.sp.< 5.8 V Beginn",
          "Batt.sp.< 5.8 V Ende",
          "DSfG-Stop Beginn",
          "DSfG-Stop Ende",
          "Vbd >VbdMax Beginn",
          "Vbd >VbdMax Ende",
          "Encoder Overflow",
          "Encoder Underflow",
          "Encoder Rücklauf Anfang",
          "Encoder Rücklauf Ende",
          "Encoder Sprung Beginn",
          "Encoder Sprung Ende",
          "",
          "TW gelöscht",
          "ZI 1",
          "ZI 2",
          "Zählerüberlauf",
          "Gerg-Fehler",
          "Taskmanager",
          "Zähler akt.",
          "Zähler aus Tagessich.",
          "Warmstart",
          "Tagessich.kopiert",
          "Tageswerte Fehlerhaft",
          "Beginn allg. Alarm, der durch Logbuchquittung gelöscht wird",
          "Beginn allg. Alarm, der durch Logbuchquittung gelöscht wird"}

        ' Codes at or beyond the end of the table give an empty string.
        If sZSTTexte.Length > iBit Then Return sZSTTexte(iBit)
        Return ""
    End Function

    ''' <summary>
    ''' Shifts the value right once per step and returns the bit seen at step mintPos, so positions
    ''' 0 to 31 read the bits of the Int32. IsBitTrue(270, 8) is True because 270 is 100001110 in
    ''' binary. A position below 0 or above 32 never matches and returns False.
    ''' </summary>
    Public Shared Function IsBitTrue(ByVal mlngRights As Int32, ByRef mintPos As Short) As Boolean
        Dim i As Short
        Dim mintBit As Int32

        For i = 0 To 32
            mintBit = CInt(mlngRights And 1)
            mlngRights = mlngRights >> 1

            If i = mintPos Then
                If mintBit = 1 Then
                    Return True
                Else
                    Return False
                End If
            End If
        Next i

        Return False
    End Function

    ''' <summary>
    ''' Returns the index of the column under a client point, or -1 when the point lies past the
    ''' last column.
    ''' </summary>
    Public Shared Function GetColumnIndex(ByVal lv As ListView, ByVal p As Drawing.Point) As Int32
        Dim si As New User32.SCROLLINFO()
        ' cbSize must hold the structure size before the call. Bar 0 is the horizontal scroll bar,
        ' and mask 7 requests range, page and position.
        si.cbSize = Marshal.SizeOf(si)
        si.fMask = 7
        Dim Res As Integer = User32.GetScrollInfo(lv.Handle, 0, si)
        ' Adding the scroll position turns the client X into a position in the full row, so
        ' columns scrolled off to the left are counted.
        Dim rectAdjustPoint As New Point(p.X + si.nPos, p.Y)
        Dim rectCol As New Rectangle
        For i As Int16 = 0 To CShort(lv.Columns.Count - 1)
            ' Each rectangle starts where the previous one ended, with columns taken in collection
            ' order. With widths 50 and 135, scroll 30 and X 120, the adjusted X of 150 falls
            ' between 50 and 185, so column 1 is returned. Zero-width columns contain no point and
            ' are never returned.
            rectCol = New Rectangle(rectCol.X + rectCol.Width, 0, lv.Columns(i).Width, lv.Height)

            If rectCol.Contains(rectAdjustPoint) Then
                Return i
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Overwrites the subitem at iIndex when it exists and otherwise inserts one there. An index
    ''' equal to the count appends, so a row can be filled column by column in ascending order.
    ''' </summary>
    Public Shared Sub UpdateLVSubItem(ByVal iLItem As ListViewItem, ByVal iIndex As Integer, ByVal sValue As String)
        If iLItem.SubItems.Count > iIndex Then
            iLItem.SubItems(iIndex).Text = sValue
        Else
            iLItem.SubItems.Insert(iIndex, New ListViewItem.ListViewSubItem(Nothing, sValue))
        End If
    End Sub

End Class
