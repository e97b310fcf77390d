Imports SolidWorks.Interop.sldworks
Imports SolidWorks.Interop.swconst
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal

Partial Public Class AutoWorks
    Inherits System.Windows.Forms.Form


    Private Sub SetBendAllowance(ByVal swCustBend As CustomBendAllowance, ByVal SheetMetalPara4 As String, ByRef SheetMetalPara5 As String)

        ' Any other code, such as "0", matches no case, so SheetMetalPara5 keeps the caller's value.
        Select Case SheetMetalPara4
            Case "-1"
                SheetMetalPara5 = swCustBend.BendTableFile
            Case "1"
                'Use bend table
                SheetMetalPara5 = swCustBend.BendTableFile
            Case "2"
                'Use factor of k
                SheetMetalPara5 = swCustBend.KFactor
            Case "3"
                'Bend allowance
                SheetMetalPara5 = swCustBend.BendAllowance * g_Unit
            Case "4"
                'Bend deduction
                SheetMetalPara5 = swCustBend.BendDeduction * g_Unit
            Case "5"
                'Bend table
                SheetMetalPara5 = swCustBend.BendTableFile
        End Select

    End Sub

End Class
