' Declares the state of a Windows Forms window that works with SolidWorks through its interop API
' and its Document Manager. The declarations are grouped as follows: the window's controls as
' WithEvents fields, Win32 entry points for reading display metrics and for opening files through
' the shell, and class-level fields that hold SolidWorks object references, tables of strings and
' objects, and paths. The designer-generated partial part and the form's other partial parts all
' share these fields. Nothing here sets them, so each one keeps its default of Nothing, zero or
' False until other code assigns it.
Imports Microsoft.Win32
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports SolidWorks.Interop.swdocumentmgr
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Drawing.Imaging
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any method of the class, in any partial part,
    ''' can handle their events through a Handles clause. Assigning a new control to one of them
    ''' unhooks those handlers from the old control and hooks them to the new one. Friend lets other
    ''' code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents TabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSet As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAbout As System.Windows.Forms.TabPage
    Friend WithEvents TextAbout As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TabPageReg As System.Windows.Forms.TabPage
    Friend WithEvents TabPageAdv As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewFiles4 As System.Windows.Forms.DataGridView
    Friend WithEvents TreeViewTree As System.Windows.Forms.TreeView
    Friend WithEvents LAB003004 As System.Windows.Forms.Label
    Friend WithEvents PropName As System.Windows.Forms.TextBox
    Friend WithEvents DocName As System.Windows.Forms.TextBox
    Friend WithEvents LAB003006 As System.Windows.Forms.Label
    Friend WithEvents LAB003005 As System.Windows.Forms.Label
    Friend WithEvents ConfigName As System.Windows.Forms.TextBox
    Friend WithEvents GRP005001 As System.Windows.Forms.GroupBox
    Friend WithEvents LAB005003 As System.Windows.Forms.Label
    Friend WithEvents LAB005005 As System.Windows.Forms.Label
    Friend WithEvents TextSWSN As System.Windows.Forms.TextBox
    Friend WithEvents LAB005004 As System.Windows.Forms.Label
    Friend WithEvents TextMachID As System.Windows.Forms.TextBox
    Friend WithEvents TextSoftID As System.Windows.Forms.TextBox
    Friend WithEvents LAB005001 As System.Windows.Forms.Label
    Friend WithEvents LAB005002 As System.Windows.Forms.Label
    Friend WithEvents RegComName As System.Windows.Forms.TextBox
    Friend WithEvents btnGetID As System.Windows.Forms.Button
    Friend WithEvents LAB005006 As System.Windows.Forms.Label
    Friend WithEvents GRP005002 As System.Windows.Forms.GroupBox
    Friend WithEvents SN As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxMain As System.Windows.Forms.PictureBox
    Friend WithEvents LAB003003 As System.Windows.Forms.Label
    Friend WithEvents DimsProgressBar4 As System.Windows.Forms.ProgressBar
    Friend WithEvents BarGetTree As System.Windows.Forms.ProgressBar
    Friend WithEvents S_RowStart As System.Windows.Forms.TextBox
    Friend WithEvents LAB004022 As System.Windows.Forms.Label
    Friend WithEvents S_Digits As System.Windows.Forms.TextBox
    Friend WithEvents LAB004026 As System.Windows.Forms.Label
    Friend WithEvents LAB004023 As System.Windows.Forms.Label
    Friend WithEvents LAB004027 As System.Windows.Forms.Label
    Friend WithEvents Save As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtBorwse As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents LAB004041 As System.Windows.Forms.Label
    Friend WithEvents S_YesDim As System.Windows.Forms.TextBox
    Friend WithEvents LAB004040 As System.Windows.Forms.Label
    Friend WithEvents LAB004043 As System.Windows.Forms.Label
    Friend WithEvents S_NoDim As System.Windows.Forms.TextBox
    Friend WithEvents LAB004042 As System.Windows.Forms.Label
    Friend WithEvents LAB004021 As System.Windows.Forms.Label
    Friend WithEvents S_Sheet As System.Windows.Forms.TextBox
    Friend WithEvents LAB004020 As System.Windows.Forms.Label
    Friend WithEvents TabControlTree As System.Windows.Forms.TabControl
    Friend WithEvents TabPageTree As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSubTree As System.Windows.Forms.TabPage
    Friend WithEvents ComboBoxGetData As System.Windows.Forms.ComboBox
    Friend WithEvents LAB003001 As System.Windows.Forms.Label
    Friend WithEvents btnSetData As System.Windows.Forms.Button
    Friend WithEvents LAB003002 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxSetData As System.Windows.Forms.ComboBox
    Friend WithEvents btnGetData As System.Windows.Forms.Button
    Friend WithEvents CMS_M As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents logo3 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControlFiles As System.Windows.Forms.TabControl
    Friend WithEvents TabPageDim As System.Windows.Forms.TabPage
    Friend WithEvents TabPageDoc As System.Windows.Forms.TabPage
    Friend WithEvents HDT101002 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDT101003 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDT101004 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDT101005 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDT101006 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents S_ExcelPath As System.Windows.Forms.TextBox
    Friend WithEvents btnGetExcelPath As System.Windows.Forms.Button

    ''' <summary>
    ''' These values equal the Win32 GetDeviceCaps indices of the same names. Reading DESKTOPHORZRES
    ''' and HORZRES from one device context and dividing them is a common way to find display
    ''' scaling. For example, at 150 percent a 1920-pixel-wide screen can report 1280 for HORZRES
    ''' and 1920 for DESKTOPHORZRES, a ratio of 1.5.
    ''' </summary>
    Private Const HORZRES As Integer = 8
    Private Const VERTRES As Integer = 10
    ''' <summary>
    ''' LOGPIXELSX and LOGPIXELSY return logical dots per inch, which is 96 at 100 percent scaling
    ''' and 144 at 150 percent.
    ''' </summary>
    Private Const LOGPIXELSX As Integer = 88
    Private Const LOGPIXELSY As Integer = 90
    Private Const DESKTOPVERTRES As Integer = 117
    Private Const DESKTOPHORZRES As Integer = 118

    ''' <summary>
    ''' Declare without Ansi or Unicode marshals strings as ANSI, which matches the ShellExecuteA
    ''' entry point named in the alias. The file and its parameters are only read, so they go in as
    ''' plain strings and are not copied back. A result above 32 means the call succeeded, and 32 or
    ''' less is an error code.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias _
                                "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, _
                                                 <MarshalAs(UnmanagedType.LPStr)> ByVal lpFile As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpParameters As String, _
                                                 ByVal lpDirectory As String, ByVal nShowCmd As Integer) _
                                            As Long

    ''' <summary>
    ''' Passing IntPtr.Zero returns the device context of the whole screen. Each handle obtained
    ''' here must be given back through ReleaseDC with the same window handle.
    ''' </summary>
    <DllImportAttribute("user32.dll")>
    Private Shared Function GetDC(ByVal ptr As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' Returns the one capability picked by nIndex, such as a constant above, so the device context
    ''' must still be held; call this before ReleaseDC.
    ''' </summary>
    <DllImportAttribute("gdi32.dll")>
    Private Shared Function GetDeviceCaps(ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' Returns 1 when the device context was released and 0 when it was not.
    ''' </summary>
    <DllImportAttribute("user32.dll")>
    Private Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDc As IntPtr) As IntPtr
    End Function

    ''' <summary>
    ''' Inside this class the name Err refers to this String field, so the Visual Basic Err object
    ''' is reached only through its full name.
    ''' </summary>
    Dim Err As String

    Dim sLicenseKey As String
    ''' <summary>
    ''' Integer is 32 bits in Visual Basic .NET, the width the SolidWorks open and save calls use
    ''' for their ByRef error and warning arguments, so these fields can be passed to them directly.
    ''' </summary>
    Dim longwarnings As Integer
    Dim longstatus As Integer
    Dim Errors As Long
    ''' <summary>
    ''' These are COM interop references into a running SolidWorks session. Each stays Nothing until
    ''' assigned, and while set it keeps its COM object alive.
    ''' </summary>
    Dim swApp As SldWorks
    Dim swModel As ModelDoc2
    Dim swAssembly As AssemblyDoc
    Dim swEqnMgr As EquationMgr
    ''' <summary>
    ''' The Document Manager reads SolidWorks files without SolidWorks running;
    ''' SwDMClassFactory.GetApplication takes a license key string and returns the application
    ''' object.
    ''' </summary>
    Dim g_dmClassFact As SwDMClassFactory
    Dim g_dmDocMgr As SwDMApplication4
    Dim g_RevisionNumber As String
    Dim g_BaseVersion As String
    Dim g_CurrentVersion As String
    Dim g_HotFixes As String
    Dim g_MainVersion As String


    ''' <summary>
    ''' Array fields declared with empty parentheses are Nothing until ReDim or an assignment gives
    ''' them bounds, so UBound or an element read before that throws. For the two-dimensional ones,
    ''' ReDim Preserve can change only the last dimension.
    ''' </summary>
    Dim g_ComboBoxAsmList() As String
    Dim g_ComboBoxGetData() As String
    Dim g_ComboBoxSetData() As String
    Dim g_LanguagesUp(,) As String
    Dim g_LanguageTipsUp(,) As String
    Dim g_LanguageMaxUp(,) As String

    ''' <summary>
    ''' String fields start as Nothing, so calling a member on one before it is set throws a
    ''' NullReferenceException.
    ''' </summary>
    Dim g_RootPath As String
    Dim g_AsmFile As String
    Dim g_SubFile As String
    Dim g_subFullPath As String

    Dim g_Tree(,) As String
    Dim g_SubTree(,) As String
    Dim g_TreeDrw(,) As String
    Dim g_SubTreeDrw(,) As String

    Dim g_TreeList(,) As String
    Dim g_SubTreeList(,) As String

    Dim g_TreeRead(,) As String
    Dim g_SubTreeRead(,) As String
    ''' <summary>
    ''' Unlike the String tables around them, these two are typed Object, so their cells can hold
    ''' values of any type.
    ''' </summary>
    Dim g_PropRead(,) As Object
    Dim g_SubPropRead(,) As Object

    Dim g_DimList(,) As String
    Dim g_NewList(,) As String
    Dim g_NewSubList(,) As String

    Dim g_WeldProfilePath As String
    Dim g_ParaPic() As String

    Dim g_CurrentDoc As String
    Dim g_CurrentDocCfg As String
    Dim g_CurrentDocPropName As String
    ''' <summary>
    ''' These start at zero until assigned.
    ''' </summary>
    Dim g_row1 As Integer
    Dim g_row2 As Integer

    Dim g_FileName As String

    Dim g_asmPath As String
    Dim g_SourcePath As String

    Dim g_thisDoc As String

    ''' <summary>
    ''' With no As clause these fields are typed Object, so they accept any value and calls on them
    ''' are late bound.
    ''' </summary>
    Dim g_time1
    Dim g_time2

    ''' <summary>
    ''' A Visual Basic Collection is indexed from 1, not 0, and its string keys compare without
    ''' regard to case, so adding a key that differs only in case raises an error.
    ''' </summary>
    Dim g_CollDims As Collection
    Dim g_Prod1(,) As String
    Dim g_Prod2(,) As String
    Dim g_Prod3(,) As String
    Dim g_Prod12(,) As String
    Dim g_Prod23(,) As String

    Dim g_ProdKeyStr As String
    Dim g_ProdParaStr As String
    Dim g_swSelectType() As String
    Dim g_ListViewAdd As Boolean
    Dim g_BomAsmPath As String
    Dim g_AutoAsmRootPath As String
    Dim g_AutoAsmRootName As String
    Dim g_CellList As String
    ''' <summary>
    ''' These two are one-dimensional, unlike the two-dimensional string tables above, and also
    ''' start as Nothing.
    ''' </summary>
    Dim g_cfg_list() As String
    Dim g_cfg_Par() As String
    Dim g_NameList(,) As String
End Class
