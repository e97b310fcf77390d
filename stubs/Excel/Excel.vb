' Stand-in for the Excel interop: workbooks are real .xlsx files read and written through ClosedXML (see README).
Namespace Microsoft.Office.Interop.Excel
    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
    End Class
End Namespace
