' Designer-generated part of a Telerik RadForm for contacts that declares the form's controls,
' state fields for sorting and reloading, a note-priority enum, file events, and shell32/user32
' icon functions. The constructor builds the controls through InitializeComponent, and Dispose
' releases the designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Contacts
    Inherits Telerik.WinControls.UI.RadForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Components are released only on explicit disposal with a non-null container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SmallImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents LargeImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label22 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents pbMail1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbMail3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbWeb As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RadStatusStrip1 As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents ssStatus As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents llPostcode As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrUpdateStartup As System.Windows.Forms.Timer

    ''' <summary>
    ''' Values follow declaration order: low=0, medium=1, high=2, highest=3, Normal=4.
    ''' </summary>
    Public Enum enumNotePriority
        low
        medium
        high
        highest
        Normal
    End Enum

    Dim m_activateflash As Integer = 0
    Dim m_reload As Boolean = False
    ''' <summary>
    ''' Indexed by m_sortfieldNo, so the default 0 sorts by "CFirstName" in the direction held in
    ''' m_sortdir.
    ''' </summary>
    Dim m_sortfield() As String = {"CFirstName", "CLastName", "CCompany"}
    Dim m_sortfieldNo As Integer = 0
    Dim m_sortdir As String = "ASC"
    Private loadcontactafterselection As Boolean = True
    Private m_changemade As Boolean
    Dim m_docfolder As String

    Public Event Files_Deleted As Files_DeletedEventHandler
    Public Event Files_Added As Files_AddedEventHandler
    Public Event Files_Opened As Files_OpenedEventHandler
    Public Event Files_Found As Files_FoundEventHandler
    Public Event No_Files_In_Folder As No_Files_In_FolderEventHandler

    ''' <summary>
    ''' Combined as flags for SHGetFileInfo, where SHGFI_ICON Or SHGFI_SMALLICON gives &amp;H101.
    ''' </summary>
    Const SHGFI_ICON = &H100
    Const SHGFI_SMALLICON = &H1
    Const SHGFI_LARGEICON = &H0

    Private nIndex = 0
    ''' <summary>
    ''' With SHGFI_ICON, the icon handle returned in SHFILEINFO must later be freed with
    ''' DestroyIcon.
    ''' </summary>
    Private Declare Ansi Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
