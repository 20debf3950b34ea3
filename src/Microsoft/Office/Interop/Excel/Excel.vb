' Declares a small set of Excel COM interfaces and one enum, each carrying
' TypeIdentifierAttribute, so the runtime matches them to Excel's own interop types by GUID or by
' scope and name. Control runs from Application.Workbooks through Workbooks.Add to a Workbook,
' whose ActiveSheet comes back as a plain IDispatch object. Worksheet exposes Cells and Columns as
' Range objects, which are read or written through _Default and sized with AutoFit. Saving goes
' through SaveAs, and shutdown through Close and Quit. On the dispatch-only interfaces, each call
' is routed by its DispIdAttribute, so those numbers must match Excel's.
Imports SEFA
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Excel

    ''' <summary>
    ''' Workbook declares the same GUID and inherits these members, so both names refer to one COM
    ''' interface.
    ''' </summary>
    <ComImportAttribute(), GuidAttribute("000208DA-0000-0000-C000-000000000046"), TypeIdentifierAttribute()> _
    Public Interface _Workbook
        <DispIdAttribute(307)> _
        ReadOnly Property ActiveSheet() As <MarshalAsAttribute(UnmanagedType.IDispatch)> Object
        ''' <summary>
        ''' LCIDConversionAttribute(3) tells the marshaler to insert the current locale ID as the
        ''' fourth unmanaged argument, after the three VARIANT parameters.
        ''' </summary>
        <DispIdAttribute(277), LCIDConversionAttribute(3)> _
        Sub Close(<InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal SaveChanges As Object, _
                  <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal Filename As Object, _
                  <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal RouteWorkbook As Object)
        <LCIDConversionAttribute(0), DispIdAttribute(283)> _
        Sub Save()
        ''' <summary>
        ''' AccessMode is the only typed parameter here and defaults to xlNoChange (1); every other
        ''' argument travels as a VARIANT, and the locale ID is inserted at index 12, after all
        ''' twelve of them.
        ''' </summary>
        <LCIDConversionAttribute(12), DispIdAttribute(1925)> _
        Sub SaveAs(<InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal Filename As Object, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal FileFormat As Object, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal Password As Object, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal WriteResPassword As Object, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal ReadOnlyRecommended As Object, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal CreateBackup As Object, _
                   <InAttribute, OptionalAttribute(), DefaultParameterValueAttribute(XlSaveAsAccessMode.xlNoChange)> ByVal AccessMode As XlSaveAsAccessMode, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal ConflictResolution As Object, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal AddToMru As Object, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal TextCodepage As Object, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal TextVisualLayout As Object, _
                   <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal Local As Object)
    End Interface

    ''' <summary>
    ''' The scope GUID and full type name here are what the runtime matches against Excel's enum, so
    ''' both must stay exactly as written.
    ''' </summary>
    <TypeIdentifierAttribute("00020813-0000-0000-c000-000000000046", "Microsoft.Office.Interop.Excel.XlSaveAsAccessMode")> _
    Public Enum XlSaveAsAccessMode As Integer
        ''' <summary>
        ''' These integers are passed to Excel unchanged, so renumbering them would change the
        ''' access mode that Excel receives.
        ''' </summary>
        xlExclusive = 3
        xlNoChange = 1
        xlShared = 2
    End Enum

    <ComImportAttribute(), TypeIdentifierAttribute(), GuidAttribute("00020846-0000-0000-C000-000000000046"), _
     InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)> _
    Public Interface Range
        Inherits IEnumerable
        ''' <summary>
        ''' DispId 237 names AutoFit on Excel's side, and its result comes back as a VARIANT boxed
        ''' into Object.
        ''' </summary>
        <MethodImplAttribute(MethodImplOptions.PreserveSig), DispIdAttribute(237)> _
        Function AutoFit() As <MarshalAsAttribute(UnmanagedType.Struct)> Object
        ''' <summary>
        ''' DispId 0 is the COM value member, and Default lets VB write rng(row, col) in place of
        ''' _Default(row, col); both indices travel as VARIANTs.
        ''' </summary>
        <DispIdAttribute(0)> _
        Default Property _Default(<InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal RowIndex As Object, _
                                  <InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> ByVal ColumnIndex As Object) _
        As <MarshalAsAttribute(UnmanagedType.Struct)> Object
    End Interface

    ''' <summary>
    ''' Inheriting IEnumerable lets For Each walk the workbooks through the collection's COM
    ''' enumerator.
    ''' </summary>
    <ComImportAttribute(), GuidAttribute("000208DB-0000-0000-C000-000000000046"), TypeIdentifierAttribute()> _
    Public Interface Workbooks
        Inherits IEnumerable
        ''' <summary>
        ''' The locale ID goes at index 1, right after Template, which matches the single declared
        ''' parameter.
        ''' </summary>
        <LCIDConversionAttribute(1), DispIdAttribute(181)> _
        Function Add(<InAttribute, OptionalAttribute(), MarshalAsAttribute(UnmanagedType.Struct)> _
        ByVal Template As Object) As <MarshalAsAttribute(UnmanagedType.Interface)> Workbook
        <DispIdAttribute(277), LCIDConversionAttribute(0)> _
        Sub Close()
        ''' <summary>
        ''' As the default member, this lets VB write workbooks(index) to get a Workbook back.
        ''' </summary>
        <DispIdAttribute(0)> _
        Default ReadOnly Property _Default(<InAttribute, MarshalAsAttribute(UnmanagedType.Struct)> ByVal Index As Object) _
        As <MarshalAsAttribute(UnmanagedType.Interface)> Workbook
    End Interface

    ''' <summary>
    ''' Excel's application object. It is dispatch-only, so calls go by the DispIds below.
    ''' </summary>
    <ComImportAttribute(), TypeIdentifierAttribute(), GuidAttribute("000208D5-0000-0000-C000-000000000046"), _
     InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)> _
    Public Interface Application
        ''' <summary>
        ''' These two Boolean settings are plain get/set properties reached by DispIds 930 and 343.
        ''' </summary>
        <DispIdAttribute(930)> _
        Property AlertBeforeOverwriting() As Boolean
        <DispIdAttribute(343)> _
        Property DisplayAlerts() As Boolean
        ''' <summary>
        ''' Interface marshaling hands back the typed Workbooks collection, so callers can reach Add
        ''' and the indexer without casting.
        ''' </summary>
        <DispIdAttribute(572)> _
        ReadOnly Property Workbooks() As <MarshalAsAttribute(UnmanagedType.Interface)> Workbooks
        <DispIdAttribute(308)> _
        ReadOnly Property ActiveWorkbook() As <MarshalAsAttribute(UnmanagedType.Interface)> Workbook
        ''' <summary>
        ''' Quit is reached by DispId 302 alone, because the interface has no vtable binding.
        ''' </summary>
        <DispIdAttribute(302)> _
        Sub Quit()
    End Interface

    ''' <summary>
    ''' A workbook as Workbooks.Add returns it. It shares _Workbook's IID.
    ''' </summary>
    <ComImportAttribute(), GuidAttribute("000208DA-0000-0000-C000-000000000046"), TypeIdentifierAttribute()> _
    Public Interface Workbook
        Inherits _Workbook
        ''' <summary>
        ''' VB ignores OptionalAttribute on members declared in source, so the call with a file name
        ''' and a format only needs this overload.
        ''' </summary>
        <DispIdAttribute(1925)> _
        Overloads Sub SaveAs(<InAttribute, MarshalAsAttribute(UnmanagedType.Struct)> ByVal Filename As Object, _
                             <InAttribute, MarshalAsAttribute(UnmanagedType.Struct)> ByVal FileFormat As Object)
    End Interface

    ''' <summary>
    ''' Adds to Workbooks above: VB ignores OptionalAttribute on members declared in source, so Add()
    ''' with no template needs this overload.
    ''' </summary>
    Partial Public Interface Workbooks
        ''' <summary>
        ''' It shares DispId 181 with Add(Template), so both reach the same Excel method. Because no
        ''' template is passed, the locale ID becomes the only unmanaged argument, at index 0.
        ''' </summary>
        <DispIdAttribute(181), LCIDConversionAttribute(0)> _
        Function Add() As <MarshalAsAttribute(UnmanagedType.Interface)> Workbook
    End Interface

    ''' <summary>
    ''' A worksheet. It is dispatch-only, so calls go by the DispIds below.
    ''' </summary>
    <ComImportAttribute(), TypeIdentifierAttribute(), GuidAttribute("000208D8-0000-0000-C000-000000000046"), _
     InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)> _
    Public Interface Worksheet
        ''' <summary>
        ''' Cells and Columns both return Range, so AutoFit and the indexer on Range work on either
        ''' result.
        ''' </summary>
        <DispIdAttribute(238)> _
        ReadOnly Property Cells() As <MarshalAsAttribute(UnmanagedType.Interface)> Range
        <DispIdAttribute(241)> _
        ReadOnly Property Columns() As <MarshalAsAttribute(UnmanagedType.Interface)> Range
    End Interface

End Namespace
