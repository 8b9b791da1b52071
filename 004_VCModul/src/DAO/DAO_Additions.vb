' Declares managed views of two DAO COM interfaces, one for indexes and one for table definitions,
' so the program can call them through typed members. ComImport with TypeIdentifier and a fixed
' GUID makes each interface type-equivalent to the DAO interface with the same GUID, so DAO
' objects can be cast to these types. Both extend _DAO, and each member is tied to its DAO member
' by its DispId. Optional parameters and Object-typed members are marshaled as VARIANTs, and names
' are marshaled as BSTRs.
Imports VCModul
Namespace Global.DAO

''' <summary>
''' The GUID is the identity that type equivalence matches on, so changing it stops DAO index
''' objects from casting to _Index.
''' </summary>
<System.Runtime.InteropServices.ComImport()> _
<System.Runtime.InteropServices.Guid("00000059-0000-0010-8000-00AA006D2EA4")> _
<System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface _Index
    Inherits _DAO
    ''' <summary>
    ''' Properties carries DispId 10 here and in _TableDef, so both interfaces reach the property
    ''' collection through the same dispatch id.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(10)> _
    ReadOnly Property Properties As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Properties
    ''' <summary>
    ''' Name is marshaled as a BSTR, so it converts to and from a managed String without manual
    ''' handling.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1610809344)> _
    Property Name As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String
    ''' <summary>
    ''' Foreign is read-only here, unlike Unique and Primary, which have setters.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1610809346)> _
    ReadOnly Property Foreign As Boolean
    <System.Runtime.InteropServices.DispId(1610809347)> _
    Property Unique As Boolean
    <System.Runtime.InteropServices.DispId(1610809355)> _
    Property Primary As Boolean
    ''' <summary>
    ''' Unlike _TableDef.Fields, this is a VARIANT surfaced as Object, so callers must cast the
    ''' result before using it as a collection.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1610809358)> _
    Property Fields As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Object
    ''' <summary>
    ''' All three arguments are optional VARIANTs; an omitted one is passed as a missing VARIANT
    ''' rather than as Nothing or zero.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1610809360)> _
    Function CreateField(<System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Name As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Type As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Size As Object) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Field
    ''' <summary>
    ''' Property is bracketed because it is a VB keyword; the four optional arguments are marshaled
    ''' as VARIANTs in the same way as CreateField.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1610809361)> _
    Function CreateProperty(<System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Name As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Type As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Value As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> DDL As Object) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> [Property]
End Interface


''' <summary>
''' DefaultMember names Fields, which also carries DispId 0, the dispatch id COM uses for an
''' object's default member, so both agree on the default.
''' </summary>
<System.Runtime.InteropServices.ComImport()> _
<System.Reflection.DefaultMember("Fields")> _
<System.Runtime.InteropServices.Guid("00000049-0000-0010-8000-00AA006D2EA4")> _
<System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface _TableDef
    Inherits _DAO
    <System.Runtime.InteropServices.DispId(10)> _
    ReadOnly Property Properties As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Properties
    <System.Runtime.InteropServices.DispId(1610809350)> _
    Property Name As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String
    ''' <summary>
    ''' RecordCount is a 32-bit Integer on the managed side.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1610809359)> _
    ReadOnly Property RecordCount As Integer
    <System.Runtime.InteropServices.DispId(0)> _
    ReadOnly Property Fields As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Fields
    <System.Runtime.InteropServices.DispId(1610809361)> _
    ReadOnly Property Indexes As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Indexes
    ''' <summary>
    ''' This matches the shape of _Index.CreateField but has its own DispId, so the two must not be
    ''' swapped between interfaces.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1610809364)> _
    Function CreateField(<System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Name As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Type As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Size As Object) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Field
    ''' <summary>
    ''' Only the name can be passed, and it is optional, so an index can be requested without any
    ''' argument.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1610809365)> _
    Function CreateIndex(<System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Name As Object) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> Index
    ''' <summary>
    ''' This has the same four optional VARIANT arguments as _Index.CreateProperty but a different
    ''' DispId.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1610809366)> _
    Function CreateProperty(<System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Name As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Type As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> Value As Object, <System.Runtime.InteropServices.Optional()> <System.Runtime.InteropServices.[In]()> <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)> DDL As Object) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> [Property]
End Interface

End Namespace
