' Holds the form's shared state as private fields with starting values, builds the form through
' InitializeComponent, and releases its designer components on disposal. The fields are plain
' instance members, so any method of the partial class sees the same values.
Imports System.Runtime.InteropServices
Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports SolidWorks.Interop.swdocumentmgr
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form

    Dim g_DMkey As Boolean = False
    Dim g_Unit As Double = 1000
    Dim g_SW_Revision14 As Boolean = True
    Dim g_SWVersion As Integer = 7000
    Dim g_ProdPath As String = ""
    Dim g_ModlibPath As String = ""
    Dim g_NewDrwName As String = ""
    ''' <summary>
    ''' Bounds (3, 0) give four rows and one column, and ReDim Preserve can only grow the last
    ''' dimension.
    ''' </summary>
    Dim g_DimsList(3, 0) As String
    Dim g_PartTest As Boolean = False
    Dim g_TreeValid As Boolean = True

    Dim g_Top As Boolean = False
    Dim g_Sub As Boolean = False
    Dim g_SubRead As Boolean = False
    Dim g_Current As Boolean = False
    Dim g_ReadOK As Boolean = False
    Dim g_LoadOK As Boolean = False
    Dim g_FileType As String = ""
    Dim g_Prod123(3) As Integer
    Dim g_RebuildModel As Boolean = False
    Dim g_RebuildDrw As Boolean = False
    Dim g_ReplaceComps As Boolean = False
    Dim g_CheckAndReplace As Boolean = False
    Dim g_ProdPrt As Boolean = False
    Dim g_ExcelPara As String = "Template\AutoParaTemplate.xlsx"
    Dim g_ExcelAsm As String = "Template\AutoAsmTemplate.xlsx"
    ''' <summary>
    ''' Both row indices start at -1, below any zero-based index.
    ''' </summary>
    Dim g_RowIndex1 As Integer = -1
    Dim g_RowIndex2 As Integer = -1
    Dim g_ModifyDim As Boolean = True
    Dim g_AdvMode As Boolean = False
    Dim g_FirstRun As Boolean = True
    Dim g_RefList(2, 0) As String
    Dim g_AutoClose As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, managed components are left alone and only the base cleanup
            ' runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
