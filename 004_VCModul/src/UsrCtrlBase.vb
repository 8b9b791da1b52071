Public Class UsrCtrlBase
    Inherits UserControl
    Private _bIsFirst As Boolean = True
    Private _bOnlyActiveItems As Boolean = True
    ''' <summary>
    ''' Host callback told of every FHasChanged assignment; it may be left Nothing.
    ''' </summary>
    Public FCBCanSave As VBCallBacks.CB_Boolean = Nothing
    Private _bHasChanged As Boolean = False
    Private _pDB As clsADOData = Nothing
    Public Property FIsFirst() As Boolean
        Get
            Return _bIsFirst
        End Get
        Set(ByVal Value As Boolean)
            _bIsFirst = Value
        End Set
    End Property 'FIsFirst
    Public Property FShowOnlyActiveItems() As Boolean
        Get
            Return _bOnlyActiveItems
        End Get
        Set(ByVal Value As Boolean)
            _bOnlyActiveItems = Value
        End Set
    End Property 'FShowOnlyActiveItems

    Public Property FHasChanged() As Boolean
        Get
            Return _bHasChanged
        End Get
        Set(ByVal Value As Boolean)
            _bHasChanged = Value
            ' Fires on every set, including when the value is unchanged.
            If Not IsNothing(FCBCanSave) Then FCBCanSave(Value)
        End Set
    End Property 'FHasChanged

    Public Property FDB() As clsADOData
        Get
            Return _pDB
        End Get
        Set(ByVal Value As clsADOData)
            _pDB = Value
        End Set
    End Property 'FDB

    Public Sub SetDataItem(pData As StammBase)
        ' Clearing the flag after loading discards any change raised while the controls were
        ' filled.
        LoadData(pData)
        FHasChanged = False
    End Sub
    Public Function SaveChanges() As Boolean
        ' Edits must be copied into the data item before SaveData writes it.
        UpdateDataFromGui()
        If SaveData() Then
            FHasChanged = False
            Return True
        Else
            ' The flag stays set, so the host still sees unsaved changes.
            Return False
        End If
    End Function

    Public Overridable Sub SetFocus()
        'Um bei jeder Usercontrol die Möglichkeit zu bieten, am Ende des asynchronen Ladens, das Focus zu setzen, übergebe ich ein leeres Sub-Impl.
    End Sub
    Public Overridable Sub LoadData(pData As StammBase)
        'Um bei jeder Usercontrol die Möglichkeit zu bieten, den Code zum Befüllen der Controls hier zu implementieren, übergebe ich ein leeres Sub-Impl. (In Eigenleistung der Bestückung)
    End Sub
    Public Overridable Sub UpdateDataFromGui()
        'Um bei jeder Usercontrol die Möglichkeit zu bieten, den Code zum Speichern der Controls in den Dataitem hier zu implementieren, übergebe ich ein leeres Sub-Impl. (In Eigenleistung der Bestückung)
    End Sub
    ''' <summary>
    ''' Base returns False, so SaveChanges fails until a subclass overrides this.
    ''' </summary>
    Public Overridable Function SaveData() As Boolean
        Return False
    End Function

End Class
