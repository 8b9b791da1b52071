''' <summary>
''' Base type for master-data records that carries an ID and an active flag and builds a display
''' text from the fields of the concrete subclass. Subclasses pass both values through the
''' constructor, and GetDisplayTxt checks the exact runtime type, casts Me to it and formats that
''' subclass's fields.
''' </summary>
Public Class StammBase

    ''' <summary>
    ''' Starts at -1, but the constructor always overwrites it with the given ID.
    ''' </summary>
    Private _iID As Integer = -1
    Public Property FID() As Integer
        Get
            Return _iID
        End Get
        Set(ByVal value As Integer)
            _iID = value
        End Set
    End Property

    Private _bIsActive As Boolean = True
    Public Property FIsActive() As Boolean
        Get
            Return _bIsActive
        End Get
        Set(ByVal value As Boolean)
            _bIsActive = value
        End Set
    End Property

    Public Sub New(ByVal iID As Integer, Optional ByVal bIsActive As Boolean = True)
        MyBase.new()
        FID = iID
        FIsActive = bIsActive
    End Sub

    Public Function GetDisplayTxt() As String
        ' The Is comparison matches only the exact type, so a class derived from Stamm_Anlage
        ' falls through to Else. Example: FAnlagenNr 7 and FName "Nord" give "[7] Nord".
        If Me.GetType() Is GetType(Stamm_Anlage) Then
            Dim stAnlage As Stamm_Anlage
            stAnlage = DirectCast(Me, Stamm_Anlage)
            Return String.Format("[{0}] {1}", stAnlage.FAnlagenNr, stAnlage.FName)
        ElseIf Me.GetType() Is GetType(Stamm_Betreiber) Then
            Dim stBetreiber As Stamm_Betreiber
            stBetreiber = DirectCast(Me, Stamm_Betreiber)
            Return String.Format("{0}", stBetreiber.FName)
        ElseIf Me.GetType() Is GetType(Stamm_Geraet) Then
            Dim stGeraet As Stamm_Geraet
            stGeraet = DirectCast(Me, Stamm_Geraet)
            Return String.Format("{0}", stGeraet.FDevInfo)
        ElseIf Me.GetType() Is GetType(Stamm_Pruefmittel) Then
            Dim stPruefmittel As Stamm_Pruefmittel
            stPruefmittel = DirectCast(Me, Stamm_Pruefmittel)
            Return String.Format("[{0}] {1}", stPruefmittel.FFabrikNr, stPruefmittel.FName)
        ElseIf Me.GetType() Is GetType(Stamm_Pruefung) Then
            Dim stPruefung As Stamm_Pruefung
            stPruefung = DirectCast(Me, Stamm_Pruefung)
            Return String.Format("[{0}] {1}", stPruefung.FIDMessung, stPruefung.FTaetigkeit)
        Else
            ' Any type not matched above uses ToString, which returns the full type name unless a
            ' subclass overrides it.
            Return ToString()
        End If
    End Function

End Class
