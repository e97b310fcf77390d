' Stand-in for the SolidWorks API (a CAD system): not a rebuild. Documents are plain text files (see README).
Namespace SolidWorks.Interop.sldworks
    <System.Runtime.InteropServices.ProgId("SldWorks.Application")>
    Public Class SldWorks
    End Class
    Public Class ModelDoc2
    End Class
    Public Class AssemblyDoc
    End Class
    Public Class EquationMgr
    End Class
    Public Class CustomBendAllowance
    End Class
End Namespace
Namespace SolidWorks.Interop.swconst
End Namespace
Namespace SolidWorks.Interop.swdocumentmgr
    Public Class SwDMClassFactory
    End Class
    Public Class SwDMApplication4
    End Class
    Public Class ISwDMConfiguration14
    End Class
End Namespace
