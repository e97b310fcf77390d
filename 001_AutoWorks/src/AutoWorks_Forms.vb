Imports ADODB
Imports System.IO.Path
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports SolidWorks.Interop.swconst
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Partial Class AutoWorks
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region
End Class
