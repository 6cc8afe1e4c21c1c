Imports System.Runtime.InteropServices

''' <summary>The search list's order: its columns, as the menu's radio buttons name them.</summary>
Public Enum enumSortOrder
    LastFirstCompany = 0
    FirstLastCompany = 1
    CompanyLastFirst = 2
    CompanyFirstLast = 3
End Enum

Public Enum enumSortColumn
    firstname
    lastname
    company
End Enum

''' <summary>What a note's list item keeps of its record.</summary>
Public Structure structTAG
    Public cnid As String
    Public createdby As String
    Public timecreated As String
    Public priority As String
    Public details As String
End Structure

''' <summary>Sorts list items on one column, as text or as the dates that LoadNotes shows.</summary>
Public Class ListViewItemComparer
    Implements IComparer

    Public Enum enumColumnType
        strings
        dates
    End Enum

    Public Column As Integer
    Public Descending As Boolean
    Public ColumnType As enumColumnType

    Public Sub New(ByVal column As Integer)
        Me.Column = column
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As String = CType(x, ListViewItem).SubItems(Column).Text
        Dim b As String = CType(y, ListViewItem).SubItems(Column).Text
        Dim result As Integer
        If ColumnType = enumColumnType.dates Then
            result = Date.Compare(Date.ParseExact(a, "dd-MMM-yy HH:mm", Nothing), Date.ParseExact(b, "dd-MMM-yy HH:mm", Nothing))
        Else
            result = String.Compare(a, b)
        End If
        Return If(Descending, -result, result)
    End Function
End Class

''' <summary>A combo box entry: the database field it stands for, shown by its display name.</summary>
Public Class BSComboType
    Public value As String
    Public disp As String

    Public Sub New(ByVal value As String, ByVal disp As String)
        Me.value = value
        Me.disp = disp
    End Sub

    Public Overrides Function ToString() As String
        Return disp
    End Function
End Class

<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Ansi)> _
Public Structure SHFILEINFO
    Public hIcon As IntPtr
    Public iIcon As Integer
    Public dwAttributes As Integer
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
    <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
End Structure

Public Enum ShellFileInfoFlags
    SHGFI_SMALLICON = &H1
    SHGFI_ICON = &H100
End Enum

Public Delegate Sub Files_DeletedEventHandler(ByVal files As ArrayList)
Public Delegate Sub Files_AddedEventHandler(ByVal files As ArrayList)
Public Delegate Sub Files_OpenedEventHandler(ByVal files As ArrayList)
Public Delegate Sub Files_FoundEventHandler(ByVal files As ArrayList)
Public Delegate Sub No_Files_In_FolderEventHandler()
