' Stand-in for the SolidWorks Document Manager (reads documents without the CAD system): not a rebuild. It reads
' the same plain text files as the SolidWorks stand-in, fresh from disk. Its licence check stays: the class factory
' refuses every key. A test may make an SwDMApplication4 itself.
Namespace SolidWorks.Interop.swdocumentmgr
    <System.Runtime.InteropServices.ProgId("SwDocumentMgr.SwDMClassFactory")>
    Public Class SwDMClassFactory
        Public Function GetApplication(LicenseKey As String) As SwDMApplication4
            Return Nothing
        End Function
    End Class

    Public Class SwDMApplication4
        ' DocumentType: 1 part, 2 assembly, 3 drawing (the file's extension decides).
        Public Function GetDocument(FullPathName As String, DocumentType As Integer, AllowReadOnly As Boolean, ByRef Result As SwDmDocumentOpenError) As SwDMDocument18
            Dim d = sldworks.ReadFile(FullPathName)
            Result = If(d Is Nothing, SwDmDocumentOpenError.swDmDocumentOpenErrorFileNotFound, SwDmDocumentOpenError.swDmDocumentOpenErrorNone)
            Return If(d Is Nothing, Nothing, New SwDMDocument18 With {.Doc = d})
        End Function
    End Class

    Public Enum SwDmDocumentOpenError
        swDmDocumentOpenErrorNone = 0
        swDmDocumentOpenErrorFileNotFound = 1
    End Enum

    Public Class SwDMDocument18
        Friend Doc As sldworks.ModelDoc2

        Public ReadOnly Property ConfigurationManager As SwDMConfigurationMgr
            Get
                Return New SwDMConfigurationMgr With {.Doc = Doc}
            End Get
        End Property

        ' The file's own custom property ("" when it has none).
        Public Function GetCustomProperty(FieldName As String) As String
            Dim v As String = ""
            Doc.Props("").TryGetValue(FieldName, v)
            Return If(v, "")
        End Function

        ' A component or drawing reference to OldFullPath now points at NewFullPath (in memory until Save).
        Public Sub ReplaceReference(OldFullPath As String, NewFullPath As String)
            For Each c In Doc.Comps.Where(Function(r) sldworks.PathKey(r.Path) = sldworks.PathKey(OldFullPath))
                c.Path = NewFullPath
            Next
            For i = 0 To Doc.Refs.Count - 1
                If sldworks.PathKey(Doc.Refs(i)) = sldworks.PathKey(OldFullPath) Then Doc.Refs(i) = NewFullPath
            Next
        End Sub

        ' Writes the document back to its file; 0 saved.
        Public Function Save() As Integer
            sldworks.WriteFile(Doc, Doc.FilePath)
            Return 0
        End Function
    End Class

    Public Class SwDMConfigurationMgr
        Friend Doc As sldworks.ModelDoc2

        Public Function GetActiveConfigurationName() As String
            Return Doc.ActiveCfg
        End Function

        Public Function GetConfigurationByName(ConfigName As String) As SwDMConfiguration14
            Return If(Doc.Cfgs.Any(Function(c) sldworks.Same(c, ConfigName)), New SwDMConfiguration14 With {.Doc = Doc, .Cfg = ConfigName}, Nothing)
        End Function
    End Class

    Public Class ISwDMConfiguration14
        Friend Doc As sldworks.ModelDoc2, Cfg As String

        ' The configuration's custom property ("" when it has none).
        Public Function GetCustomProperty(FieldName As String) As String
            Dim v As String = ""
            If Doc.Props.ContainsKey(Cfg) Then Doc.Props(Cfg).TryGetValue(FieldName, v)
            Return If(v, "")
        End Function

        ' The top-level components (suppressed ones too); Nothing when there are none.
        Public Function GetComponents() As Object
            If Doc.Comps.Count = 0 Then Return Nothing
            Return Doc.Comps.Select(Function(r) CObj(New ISwDMComponent7 With {.PathName = r.Path, .ConfigurationName = r.Config})).ToArray()
        End Function
    End Class

    Public Class SwDMConfiguration14
        Inherits ISwDMConfiguration14
    End Class

    Public Class ISwDMComponent7
        Public Property PathName As String
        Public Property ConfigurationName As String
    End Class
End Namespace
