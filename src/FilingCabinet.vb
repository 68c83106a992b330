Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Imports SkySoftware.FolderViewControl
Imports SkySoftware.ShComboBoxControl
Imports SkySoftware.FileViewControl
Imports SkySoftware.ShellObjects
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FilingCabinet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only when disposing is True. On the finalizer path they may
        ' already have been finalized, so touching them there could fail.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whether or not disposing is True, so the base form always gets to release its
        ' own resources. Keep it as the last step, after this class's cleanup.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnu_LicenseCategory As System.Windows.Forms.MenuItem
    Friend WithEvents ShellNotifyIcon1 As SkySoftware.ShellObjects.ShellNotifyIcon
    Friend WithEvents mnu_Upgrade As System.Windows.Forms.MenuItem
    Friend WithEvents picture_fix As System.Windows.Forms.PictureBox
    Friend WithEvents Print_Index_CatAlpha As System.Windows.Forms.MenuItem
    Friend WithEvents Print_Index_CatNumer As System.Windows.Forms.MenuItem
    Friend WithEvents lbl_License As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Help_MailMerge As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents Help_ImportTable As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Import As System.Windows.Forms.MenuItem
    Friend WithEvents btn_Scan_Camera As System.Windows.Forms.ToolStripButton

    '*********************************************
    'FILING CABINET CATALOGUING SOFTWARE
    '*********************************************
    '*********************************************
    '************START OF SETUP.INI VARIABLES******
    '*********************************************
    Dim R_Database_Location As String = Nothing
    ''' <summary>
    ''' These setup strings start as Nothing, not an empty string. VB's = "" and
    ''' String.IsNullOrEmpty treat Nothing as empty, but calling a member such as .Length or .Trim
    ''' on one that was never read throws NullReferenceException.
    ''' </summary>
    Dim R_License_Number As String = Nothing
    Dim R_Licensed_To As String = Nothing
    Dim R_Licensed_Type As String = Nothing
    Dim R_VFC_Location As String = Nothing
    ''' <summary>
    ''' Declared As Object, so calls made through these fields are late bound. Errors in them show
    ''' up only at run time, not when compiling.
    ''' </summary>
    Dim Lic1 As Object
    Dim Lic2 As Object
    Dim Lic3 As Object
    Dim Lic4 As Object
    Dim Lic5 As Object
    Dim LicenseType As Object
    Dim Dont_Load As Boolean = False ' this boolean is used to prevent it loading twice if it detects a failure.

    '*********************************************
    'END OF SETUP.INI VARIABLES
    '*********************************************

    Public DB_Failure As Boolean = False
    Public BolLoaded As Boolean = False
    Dim BollstResults As Boolean = False
    Dim BypassListSelect As Boolean = False
    Dim SkipFolder As Boolean
    Dim bolLoadingColorIcons As Boolean = False
    Dim bolLoadedColorIcons As Boolean = False

    '*********************************************
    'FILE NAME VARIABLES
    '*********************************************

    Dim FileIndex(1000) As String
    ''' <summary>
    ''' Each File array here is declared with upper bound 1000, so it holds 1001 entries, indices 0
    ''' to 1000. They share that bound, so one index is valid in all of them; resizing only one lets
    ''' the same index throw IndexOutOfRangeException in the others.
    ''' </summary>
    Dim FileName(1000) As String
    Dim FileKeyWords(1000) As String
    Dim FileGroup(1000) As String
    Dim FileFullText(1000) As String
    Dim FileColour(1000) As String
    Dim FileFullCategory(1000) As String
    Dim FileMinIndex(1000) As String
    Dim FileMaxIndex(1000) As String
    Dim FileEFolder(1000) As Boolean
    Dim FileFile_ID(1000) As String
    Dim FileDisabled(1000) As Boolean
    Dim FileMarked(1000) As Boolean
    Dim FileIconIndex(1000) As String
    Dim BolChanged As Boolean = False
    Dim BypassFolderSelect As Boolean = False
    ''' <summary>
    ''' FileCount starts at 0. The loading loops grow the File arrays together as rows come, so they
    ''' always hold at least FileCount + 1 entries.
    ''' </summary>
    Dim FileCount As Integer
    Dim CategoryCount As Integer
    Dim Selected_Index As Integer
    Dim bol_KnownFolder As Boolean = False
    Dim Category_Selected As Boolean = False

    ''' <summary>
    ''' Bound 20 gives 21 slots, indices 0 to 20, in this and every Categories and icon-name array
    ''' below. The drawer loads grow the five Categories arrays together past that; the icon-name
    ''' arrays keep their 21 slots, which the icon code indexes one by one.
    ''' </summary>
    Dim Categories(20) As String
    Dim CategoriesMin(20) As String
    Dim CategoriesMax(20) As String
    Dim CategoriesFull(20) As String
    Dim CategoriesIcon(20) As String
    Dim FolderViewIcon(20) As String
    Dim FileViewIcon(20) As String
    Dim FileViewLargeIcon(20) As String
    Dim ComboBoxIcon(20) As String
    Dim Patch_ComboView As Boolean = False

    ''' <summary>
    ''' Integer fields default to 0. Until these are assigned, every colour refers to icon index 0.
    ''' </summary>
    Dim Icon_Black As Integer
    Dim Icon_Grey As Integer
    Dim Icon_White As Integer
    Dim Icon_Yellow As Integer
    Dim Icon_LtBlue As Integer
    Dim Icon_Blue As Integer
    Dim Icon_LtGreen As Integer
    Dim Icon_Green As Integer
    Dim Icon_Pink As Integer
    Dim Icon_Orange As Integer
    Dim Icon_Purple As Integer
    Dim Icon_Red As Integer

    ''' <summary>
    ''' The second colour set also defaults to 0, independently of the first set.
    ''' </summary>
    Dim Icon_Black2 As Integer
    Dim Icon_Grey2 As Integer
    Dim Icon_White2 As Integer
    Dim Icon_Yellow2 As Integer
    Dim Icon_LtBlue2 As Integer
    Dim Icon_Blue2 As Integer
    Dim Icon_LtGreen2 As Integer
    Dim Icon_Green2 As Integer
    Dim Icon_Pink2 As Integer
    Dim Icon_Orange2 As Integer
    Dim Icon_Purple2 As Integer
    Dim Icon_Red2 As Integer

    ''' <summary>
    ''' Nothing until assigned. Any code that builds a connection from it must run after it has been
    ''' set.
    ''' </summary>
    Dim NetworkDBConnectionString As String

    ''' <summary>
    ''' The WithEvents control fields are declared without New, so they are Nothing until
    ''' InitializeComponent assigns them. Code added to this constructor must come after that call,
    ''' or touching a control throws NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Grows every File array together to upper bound Size, keeping what they hold.
    ''' </summary>
    Private Sub GrowFileArrays(ByVal Size As Integer)
        ReDim Preserve FileIndex(Size), FileName(Size), FileKeyWords(Size), FileGroup(Size), FileFullText(Size), FileColour(Size), FileFullCategory(Size), _
            FileMinIndex(Size), FileMaxIndex(Size), FileEFolder(Size), FileFile_ID(Size), FileDisabled(Size), FileMarked(Size), FileIconIndex(Size)
    End Sub

End Class
