' Stand-in for the SolidWorks API (a CAD system): not a rebuild. Only the members that AutoWorks calls. Documents
' are plain text files (see README); opening, reading, changing, rebuilding and saving work on those files.
' Every SldWorks object is a view of the one running application: open documents and window values are shared.
Namespace SolidWorks.Interop.sldworks
    <System.Runtime.InteropServices.ProgId("SldWorks.Application")>
    Public Class SldWorks
        Public Shared Property FrameState As Integer
        Public Shared Property FrameLeft As Integer
        Public Shared Property FrameTop As Integer
        Public Shared Property FrameWidth As Integer
        Public Shared Property FrameHeight As Integer
        Public Shared Property Visible As Boolean

        Public ReadOnly Property ActiveDoc As ModelDoc2
            Get
                Return Windows.LastOrDefault()
            End Get
        End Property

        ''' <summary>
        ''' Always the fixed string "1.0.0" in this stub, unlike SolidWorks, which reports the
        ''' revision of the running installation.
        ''' </summary>
        Public Function RevisionNumber() As String
            Return "1.0.0"
        End Function

        ''' <summary>
        ''' All three values are fixed, and HotFixes is always empty here, unlike SolidWorks, which
        ''' reports the builds actually installed.
        ''' </summary>
        Public Sub GetBuildNumbers2(ByRef BaseVersion As String, ByRef CurrentVersion As String, ByRef HotFixes As String)
            BaseVersion = "sw0001_0" : CurrentVersion = "sw0001_0" : HotFixes = ""
        End Sub

        ' Errors: 1 the type does not fit the file's extension, 2 no such file.
        Public Function OpenDoc6(FileName As String, DocType As Integer, Options As Integer, Configuration As String, ByRef Errors As Integer, ByRef Warnings As Integer) As ModelDoc2
            ' Options is never read and Warnings always stays 0, so flags such as silent or
            ' lightweight loading change nothing here, unlike SolidWorks, which honours the
            ' options and reports warnings.
            Errors = 0 : Warnings = 0
            Dim k = KindOf(FileName)
            If k = 0 OrElse (DocType <> 0 AndAlso DocType <> k) Then
                Errors = 1
                Return Nothing
            End If
            Dim d = LoadDoc(FileName)
            If d Is Nothing Then
                Errors = 2
                Return Nothing
            End If
            If Configuration <> "" Then d.SetCfg(Configuration)
            Show(d)
            Return d
        End Function

        Public Function GetOpenDocSpec(FileName As String) As DocumentSpecification
            Return New DocumentSpecification With {.FileName = FileName, .DocumentType = KindOf(FileName)}
        End Function

        Public Function OpenDoc7(Specification As DocumentSpecification) As ModelDoc2
            With Specification
                Return OpenDoc6(.FileName, .DocumentType, 0, .ConfigurationName, .Error, .Warning)
            End With
        End Function

        ' Name: the document's file name or full path.
        Public Sub CloseDoc(Name As String)
            Close(Name)
        End Sub

        ' The documents open in a window.
        Public Function GetDocuments() As Object
            Return Windows.ToArray()
        End Function

        ''' <summary>
        ''' Only empties the shown and loaded documents and clears the shared Visible flag; nothing
        ''' is shut down, unlike SolidWorks, which closes the application.
        ''' </summary>
        Public Sub ExitApp()
            Windows.Clear()
            Loaded.Clear()
            Visible = False
        End Sub
    End Class

    Public Class DocumentSpecification
        Public Property FileName As String
        Public Property DocumentType As Integer
        Public Property ConfigurationName As String = ""
        Public Property [Error] As Integer
        Public Property Warning As Integer
    End Class

    Public Class ModelDoc2
        Friend FilePath As String, Kind As Integer, ActiveCfg As String = "", Toolbox As Boolean, Dirty As Boolean, Mat As String = ""
        Friend Cfgs As New List(Of String), Feats As New List(Of Feature), Comps As New List(Of CompRec), Refs As New List(Of String)
        Friend Props As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
        Friend Sel As New List(Of Pick)

        Friend Sub New()
            Props("") = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        End Sub

        Friend Sub AddCfg(n As String)
            If Props.ContainsKey(n) Then Return
            Cfgs.Add(n)
            Props(n) = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        End Sub

        Friend Function SetCfg(n As String) As Boolean
            Dim c = Cfgs.FirstOrDefault(Function(x) Same(x, n))
            If c IsNot Nothing Then ActiveCfg = c
            Return c IsNot Nothing
        End Function

        Friend ReadOnly Property Title As String
            Get
                Dim f = FileOf(FilePath)
                Return f.Substring(0, f.LastIndexOf("."c))
            End Get
        End Property

        Public Function GetPathName() As String
            Return FilePath
        End Function

        Public ReadOnly Property Extension As ModelDocExtension
            Get
                Return New ModelDocExtension With {.Doc = Me}
            End Get
        End Property

        Public ReadOnly Property ConfigurationManager As ConfigurationManager
            Get
                Return New ConfigurationManager With {.Doc = Me}
            End Get
        End Property

        Public ReadOnly Property SelectionManager As SelectionMgr
            Get
                Return New SelectionMgr With {.Doc = Me}
            End Get
        End Property

        Public Function GetConfigurationNames() As String()
            Return Cfgs.ToArray()
        End Function

        Public Function ShowConfiguration2(ConfigurationName As String) As Boolean
            If Not SetCfg(ConfigurationName) Then Return False
            Dirty = True
            Return True
        End Function

        Public Function FirstFeature() As Feature
            Return Feats.FirstOrDefault()
        End Function

        ' Name: the dimension's full name, "D1@Sketch1".
        Public Function Parameter(Name As String) As Dimension
            Return Feats.SelectMany(Function(f) f.Dims).FirstOrDefault(Function(m) Same(m.FullName, Name))
        End Function

        Public Sub ClearSelection2(All As Boolean)
            Sel.Clear()
        End Sub

        Public Function EditSuppress2() As Boolean
            Return Suppress(True)
        End Function

        Public Function EditUnsuppress2() As Boolean
            Return Suppress(False)
        End Function

        Private Function Suppress(v As Boolean) As Boolean
            For Each p In Sel
                If TypeOf p.Obj Is Feature Then
                    CType(p.Obj, Feature).Suppressed = v
                    CType(p.Obj, Feature).Doc.Dirty = True
                ElseIf TypeOf p.Obj Is Component2 Then
                    CType(p.Obj, Component2).SetState("suppressed", v)
                End If
            Next
            Return Sel.Count > 0
        End Function

        ' The next instance name of a file in this assembly: "Bracket-3" after "Bracket-1" and "Bracket-2".
        Friend Function NewName(Title As String) As String
            Dim b = Title & "-", n = 0
            For Each r In Comps.Where(Function(g) g.Name.StartsWith(b, StringComparison.OrdinalIgnoreCase))
                Dim i As Integer
                If Integer.TryParse(r.Name.Substring(b.Length), i) Then n = Math.Max(n, i)
            Next
            Return b & (n + 1)
        End Function

        ' Deletes the selected components from the assemblies that hold them.
        Public Sub EditDelete()
            For Each c In Sel.Select(Function(p) p.Obj).OfType(Of Component2)()
                c.Owner.Comps.Remove(c.Rec)
                c.Owner.Dirty = True
            Next
            Sel.Clear()
        End Sub

        ' A part's material, one for all configurations; Database is the material library it comes from.
        Public Sub SetMaterialPropertyName2(ConfigName As String, Database As String, Name As String)
            Mat = Name
            Dirty = True
        End Sub

        ' TolType, TolMax, TolMin go to the selected dimension; the display settings after them are not kept.
        Public Function EditDimensionProperties2(TolType As Integer, TolMax As Double, TolMin As Double, ParamArray Display() As Object) As Boolean
            Dim m = Sel.Select(Function(p) p.Obj).OfType(Of Dimension)().FirstOrDefault()
            If m Is Nothing Then Return False
            m.Tol = {TolType, TolMax, TolMin}
            m.Feat.Doc.Dirty = True
            Return True
        End Function

        ' A rebuild checks what the model refers to: component files and their configurations, mated geometry,
        ' a drawing's models. Deep: the components' own documents as well.
        Friend Function Rebuild(deep As Boolean) As Boolean
            Dim ok = Refs.All(Function(r) LoadDoc(r) IsNot Nothing)
            For Each c In Comps.Where(Function(x) Not x.States.Contains("suppressed"))
                Dim m = LoadDoc(c.Path)
                If m Is Nothing OrElse (c.Config <> "" AndAlso Not m.Cfgs.Any(Function(x) Same(x, c.Config))) Then
                    ok = False
                ElseIf deep AndAlso m IsNot Me Then
                    ok = m.Rebuild(True) And ok
                End If
            Next
            For Each f In Feats.Where(Function(x) KindOfFeature(x.Type) = "MATE" AndAlso Not x.Suppressed)
                For Each k In {"Entity1", "Entity2"}
                    If Not f.Data.ContainsKey(k) OrElse Find(f.Data(k), "") Is Nothing Then ok = False
                Next
            Next
            Return ok
        End Function

        Public Function EditRebuild3() As Boolean
            Return Rebuild(True)
        End Function

        Public Function ForceRebuild3(TopOnly As Boolean) As Boolean
            Return Rebuild(Not TopOnly)
        End Function

        ' Errors: 1 the file could not be written.
        Public Function Save3(Options As Integer, ByRef Errors As Integer, ByRef Warnings As Integer) As Boolean
            Errors = 0 : Warnings = 0
            Try
                WriteFile(Me, FilePath)
                Dirty = False
                If (Options And swconst.swSaveAsOptions_e.swSaveAsOptions_SaveReferenced) <> 0 Then
                    For Each m In Reach({Me}).Where(Function(x) x.Dirty)
                        WriteFile(m, m.FilePath)
                        m.Dirty = False
                    Next
                End If
                Return True
            Catch ex As Exception
                Errors = 1
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Empty body: nothing is zoomed, unlike SolidWorks, which fits the model into its window.
        ''' </summary>
        Public Sub ViewZoomtofit2()
        End Sub

        ''' <summary>
        ''' Empty body: no view changes, unlike SolidWorks, which turns the window to the named
        ''' view.
        ''' </summary>
        Public Sub ShowNamedView2(VName As String, ViewId As Integer)
        End Sub

        ' Opens the selected component's document in its own window, in the component's configuration.
        Public Sub OpenCompFile()
            Dim c = Sel.Select(Function(p) p.Obj).OfType(Of Component2)().FirstOrDefault()
            Dim m = If(c Is Nothing, Nothing, LoadDoc(c.GetPathName()))
            If m Is Nothing Then Return
            m.SetCfg(c.ReferencedConfiguration)
            Show(m)
        End Sub

        ' Components of all levels (or the top level only), each level's parent before its children.
        Friend Sub Walk(parent As Component2, all As Boolean, l As List(Of Component2))
            For Each r In Comps
                Dim c As New Component2 With {.Rec = r, .Owner = Me, .Parent = parent}
                l.Add(c)
                Dim m = If(all AndAlso Not r.States.Contains("suppressed"), LoadDoc(r.Path), Nothing)
                If m IsNot Nothing AndAlso m IsNot Me Then m.Walk(c, True, l)
            Next
        End Sub

        ' "Sub-1@Top/Part-1@Sub", "Part-1@Top" or "Sub-1/Part-1": the component of that instance path.
        Friend Function FindComp(spec As String) As Component2
            Dim n = String.Join("/", spec.Split("/"c).Select(Function(s) s.Split("@"c)(0)))
            Dim l As New List(Of Component2)
            Walk(Nothing, True, l)
            Return l.FirstOrDefault(Function(c) Same(c.Name2, n))
        End Function

        ' The object a name stands for: a feature ("Plane1", "Plane1@Top", "Plane1@Part-1@Top"), a component or a
        ' dimension; Type "" takes any of them.
        Friend Function Find(Name As String, Type As String, Optional X As Double = 0, Optional Y As Double = 0, Optional Z As Double = 0) As Pick
            Type = Type.ToUpperInvariant()
            Dim at = Name.IndexOf("@"c)
            Dim fn = If(at < 0, Name, Name.Substring(0, at)), rest = If(at < 0, "", Name.Substring(at + 1))
            If Type = "EXTSKETCHPOINT" Then
                If Not Feats.Any(Function(f) Same(f.FName, rest) AndAlso KindOfFeature(f.Type) = "SKETCH") Then Return Nothing
                Return New Pick With {.Obj = New SketchPoint With {.X = X, .Y = Y, .Z = Z}, .Text = Name}
            End If
            If Type <> "COMPONENT" AndAlso Type <> "DIMENSION" Then
                Dim owner As ModelDoc2 = Me, comp As Component2 = Nothing
                If rest <> "" AndAlso Not Same(rest, Title) Then
                    comp = FindComp(rest)
                    owner = If(comp Is Nothing OrElse comp.IsSuppressed(), Nothing, LoadDoc(comp.GetPathName()))
                End If
                Dim f = If(owner Is Nothing, Nothing, owner.Feats.FirstOrDefault(Function(g) Same(g.FName, fn) AndAlso (Type = "" OrElse KindOfFeature(g.Type) = Type)))
                If f IsNot Nothing Then Return New Pick With {.Obj = f, .Comp = comp, .Text = fn & If(comp Is Nothing, "", "@" & comp.Name2)}
            End If
            If Type = "" OrElse Type = "COMPONENT" Then
                Dim c = FindComp(Name)
                If c IsNot Nothing Then Return New Pick With {.Obj = c, .Comp = c, .Text = c.Name2}
            End If
            If Type = "" OrElse Type = "DIMENSION" Then
                Dim m = Parameter(Name)
                If m IsNot Nothing Then Return New Pick With {.Obj = m, .Text = Name}
            End If
            Return Nothing
        End Function
    End Class

    Public Class AssemblyDoc
        Inherits ModelDoc2

        Public Function GetComponents(ToplevelOnly As Boolean) As Object
            Dim l As New List(Of Component2)
            Walk(Nothing, Not ToplevelOnly, l)
            Return l.Cast(Of Object).ToArray()
        End Function

        ' Valid when every component that is not suppressed, at every level, has its file.
        Public Function IsComponentTreeValid() As Boolean
            Dim l As New List(Of Component2)
            Walk(Nothing, True, l)
            Return l.All(Function(c) c.IsSuppressed() OrElse LoadDoc(c.GetPathName()) IsNot Nothing)
        End Function

        ' CompName: a loaded document's path or file name. The new instance is named after the file, "Bracket-3".
        Public Function AddComponent5(CompName As String, ConfigOption As Integer, NewConfigName As String, UseConfigForPartReferences As Boolean, ExactConfigName As String, X As Double, Y As Double, Z As Double) As Component2
            ' ConfigOption, NewConfigName, UseConfigForPartReferences and the position X, Y, Z are
            ' never read in this stub, unlike SolidWorks, which places the component and picks its
            ' configuration from them.
            Dim m = Loaded.Values.FirstOrDefault(Function(d) Same(d.FilePath, CompName) OrElse Same(FileOf(d.FilePath), CompName))
            If m Is Nothing OrElse m Is Me Then Return Nothing
            Dim rec As New CompRec With {.Name = NewName(m.Title), .Path = m.FilePath, .Config = If(ExactConfigName <> "", ExactConfigName, m.ActiveCfg)}
            If Comps.Count = 0 Then rec.States.Add("fixed")
            Comps.Add(rec)
            Dirty = True
            Return New Component2 With {.Rec = rec, .Owner = Me}
        End Function

        Public Sub UnfixComponent()
            For Each c In Sel.Select(Function(p) p.Obj).OfType(Of Component2)()
                c.SetState("fixed", False)
            Next
        End Sub

        ' The selected components (ReplaceAllInstance: with every instance of their file in the same assembly) take
        ' FileName in ConfigName ("": its active one); an instance of another file is named after it, "Plate-3".
        Public Function ReplaceComponents2(FileName As String, ConfigName As String, ReplaceAllInstance As Boolean, ReOpenOption As Integer, ReattachMates As Boolean) As Boolean
            ' ReOpenOption and ReattachMates are not read here, and mates are left untouched,
            ' unlike SolidWorks, which can reattach the mates to the new component.
            Dim m = LoadDoc(FileName), l = Sel.Select(Function(p) p.Obj).OfType(Of Component2)().ToList()
            If m Is Nothing OrElse l.Count = 0 Then Return False
            For Each c In l
                For Each r In c.Owner.Comps.Where(Function(x) x Is c.Rec OrElse (ReplaceAllInstance AndAlso PathKey(x.Path) = PathKey(c.Rec.Path))).ToList()
                    If Not Same(FileOf(r.Path), FileOf(FileName)) Then r.Name = c.Owner.NewName(m.Title)
                    r.Path = FileName : r.Config = ConfigName
                Next
                c.Owner.Dirty = True
            Next
            Return True
        End Function

        ' Mates the two selected entities: coordinate systems (swMateCOORDINATE), or two planes, axes or points of
        ' one kind (swMateCOINCIDENT). ErrorStatus: 1 the selection does not fit, 2 both sides are fixed.
        Public Function AddMate5(MateTypeFromEnum As Integer, AlignFromEnum As Integer, Flip As Boolean, Distance As Double, DistanceAbsUpperLimit As Double, DistanceAbsLowerLimit As Double, GearRatioNumerator As Double, GearRatioDenominator As Double, Angle As Double, AngleAbsUpperLimit As Double, AngleAbsLowerLimit As Double, ForPositioningOnly As Boolean, LockRotation As Boolean, WidthMateOption As Integer, ByRef ErrorStatus As Integer) As Feature
            ' Only the mate type and the anti-aligned choice are read here; Flip, distances,
            ' angles, their limits, the gear ratio, LockRotation and WidthMateOption are neither
            ' used nor stored, unlike SolidWorks, which applies them to the mate types that take
            ' them.
            ErrorStatus = 1
            Dim p = Sel.Where(Function(x) TypeOf x.Obj Is Feature).ToList()
            If p.Count <> 2 Then Return Nothing
            Dim k = p.Select(Function(x) KindOfFeature(CType(x.Obj, Feature).Type)).ToList()
            Dim coord = MateTypeFromEnum = swconst.swMateType_e.swMateCOORDINATE
            If k(0) <> k(1) OrElse Not If(coord, {"COORDSYS"}, {"PLANE", "AXIS", "DATUMPOINT"}).Contains(k(0)) OrElse p(0).Comp Is p(1).Comp Then Return Nothing
            If p.All(Function(x) x.Comp Is Nothing OrElse x.Comp.IsFixed()) Then
                ErrorStatus = 2
                Return Nothing
            End If
            Dim t = If(coord, "Coordinate", "Coincident")
            Dim f As New Feature(Me, t & (Feats.Where(Function(x) Same(x.Type, "Mate" & t)).Count() + 1)) With {.Type = "Mate" & t}
            f.Data("Entity1") = p(0).Text
            f.Data("Entity2") = p(1).Text
            f.Data("Alignment") = If(AlignFromEnum = swconst.swMateAlign_e.swMateALIGN_ANTI_ALIGNED, "anti-aligned", "aligned")
            Feats.Add(f)
            Dirty = True
            ErrorStatus = 0
            Return f
        End Function
    End Class

    Public Class ModelDocExtension
        Friend Doc As ModelDoc2

        ' Append False replaces the selection (also when nothing is found); Mark is kept with the selection.
        Public Function SelectByID2(Name As String, Type As String, X As Double, Y As Double, Z As Double, Append As Boolean, Mark As Integer, Callout As Object, SelectOption As Integer) As Boolean
            If Not Append Then Doc.Sel.Clear()
            Dim p = Doc.Find(Name, Type, X, Y, Z)
            If p Is Nothing Then Return False
            p.Mark = Mark
            Doc.Sel.Add(p)
            Return True
        End Function

        ' ConfigName "": the file's own properties.
        Public ReadOnly Property CustomPropertyManager(ConfigName As String) As CustomPropertyManager
            Get
                Return New CustomPropertyManager With {.Doc = Doc, .Cfg = ConfigName}
            End Get
        End Property

        Public ReadOnly Property ToolboxPartType As Integer
            Get
                Return If(Doc.Toolbox, swconst.swToolboxPartType_e.swToolboxStandardComponent, 0)
            End Get
        End Property

        ' Writes the document to Name, which becomes its path. Errors: 1 the file could not be written.
        Public Function SaveAs(Name As String, Version As Integer, Options As Integer, ExportData As Object, ByRef Errors As Integer, ByRef Warnings As Integer) As Boolean
            ' Version, Options and ExportData are never read, so the document always takes Name as
            ' its new path; SolidWorks can instead save a copy and leave the document on its old
            ' path when the options ask for it.
            Errors = 0 : Warnings = 0
            Try
                WriteFile(Doc, Name)
            Catch ex As Exception
                Errors = 1
                Return False
            End Try
            Loaded.Remove(PathKey(Doc.FilePath))
            Doc.FilePath = Name
            Loaded(PathKey(Name)) = Doc
            Doc.Dirty = False
            Return True
        End Function
    End Class

    Public Class CustomPropertyManager
        Friend Doc As ModelDoc2, Cfg As String

        Private Function Bag() As Dictionary(Of String, String)
            Return If(Doc.Props.ContainsKey(Cfg), Doc.Props(Cfg), Nothing)
        End Function

        ' ResolvedValOut: a value linked to a dimension, """D1@Sketch1@Part1.SLDPRT""", resolves to its value.
        Public Function Get2(FieldName As String, ByRef ValOut As String, ByRef ResolvedValOut As String) As Boolean
            ValOut = "" : ResolvedValOut = ""
            If Bag() Is Nothing OrElse Not Bag().TryGetValue(FieldName, ValOut) Then Return False
            ResolvedValOut = ValOut
            Dim v = ValOut.Trim(""""c)
            If ValOut.StartsWith("""") AndAlso v.Contains("@") Then
                Dim m = Doc.Parameter(v.Substring(0, v.LastIndexOf("@"c)))
                If m IsNot Nothing Then ResolvedValOut = m.Value.ToString(Inv)
            End If
            Return True
        End Function

        ' Returns 0 added, 1 no such configuration, 2 the property exists and OverwriteExisting is 0.
        Public Function Add3(FieldName As String, FieldType As Integer, FieldValue As String, OverwriteExisting As Integer) As Integer
            If Bag() Is Nothing Then Return 1
            If Bag().ContainsKey(FieldName) AndAlso OverwriteExisting = 0 Then Return 2
            Bag()(FieldName) = FieldValue
            Doc.Dirty = True
            Return 0
        End Function

        ' Returns 0 set, 1 no such property.
        Public Function Set2(FieldName As String, FieldValue As String) As Integer
            If Bag() Is Nothing OrElse Not Bag().ContainsKey(FieldName) Then Return 1
            Bag()(FieldName) = FieldValue
            Doc.Dirty = True
            Return 0
        End Function

        ' Returns 0 deleted, 1 no such property.
        Public Function Delete2(FieldName As String) As Integer
            If Bag() Is Nothing OrElse Not Bag().Remove(FieldName) Then Return 1
            Doc.Dirty = True
            Return 0
        End Function
    End Class

    Public Class ConfigurationManager
        Friend Doc As ModelDoc2

        Public ReadOnly Property ActiveConfiguration As Configuration
            Get
                Return New Configuration With {.Name = Doc.ActiveCfg}
            End Get
        End Property
    End Class

    Public Class Configuration
        Public Property Name As String
    End Class

    Public Class SelectionMgr
        Friend Doc As ModelDoc2

        ' Mark -1 (any negative): whatever the mark.
        Private Function Item(Index As Integer, Mark As Integer) As Pick
            Dim l = Doc.Sel.Where(Function(p) Mark < 0 OrElse p.Mark = Mark).ToList()
            Return If(Index >= 1 AndAlso Index <= l.Count, l(Index - 1), Nothing)
        End Function

        Public Function GetSelectedObject6(Index As Integer, Mark As Integer) As Object
            Dim p = Item(Index, Mark)
            Return If(p Is Nothing, Nothing, p.Obj)
        End Function

        Public Function GetSelectedObjectsComponent4(Index As Integer, Mark As Integer) As Component2
            Dim p = Item(Index, Mark)
            Return If(p Is Nothing, Nothing, p.Comp)
        End Function
    End Class

    Public Class Component2
        Friend Rec As CompRec, Owner As ModelDoc2, Parent As Component2

        Friend Sub SetState(s As String, v As Boolean)
            If v Then Rec.States.Add(s) Else Rec.States.Remove(s)
            Owner.Dirty = True
        End Sub

        ' "Bracket-1", below a sub-assembly "Sub-1/Bracket-1".
        Public ReadOnly Property Name2 As String
            Get
                Return If(Parent Is Nothing, "", Parent.Name2 & "/") & Rec.Name
            End Get
        End Property

        Public Function GetPathName() As String
            Return Rec.Path
        End Function

        ' A component written without a configuration uses its document's active one.
        Public Property ReferencedConfiguration As String
            Get
                If Rec.Config <> "" Then Return Rec.Config
                Dim m = LoadDoc(Rec.Path)
                Return If(m Is Nothing, "", m.ActiveCfg)
            End Get
            Set(value As String)
                Rec.Config = value
                Owner.Dirty = True
            End Set
        End Property

        ' Nothing while suppressed or lightweight, or without its file.
        Public Function GetModelDoc2() As Object
            Return If(IsSuppressed() OrElse Rec.States.Contains("lightweight"), Nothing, LoadDoc(Rec.Path))
        End Function

        Public Function GetChildren() As Object
            Dim l As New List(Of Component2), m = GetModelDoc2()
            If m IsNot Nothing AndAlso m IsNot Owner Then CType(m, ModelDoc2).Walk(Me, False, l)
            Return l.Cast(Of Object).ToArray()
        End Function

        Public Function IsSuppressed() As Boolean
            Return Rec.States.Contains("suppressed")
        End Function

        Public Function IsHidden(ConsiderSuppressed As Boolean) As Boolean
            Return Rec.States.Contains("hidden") OrElse (ConsiderSuppressed AndAlso IsSuppressed())
        End Function

        Public Function IsVirtual() As Boolean
            Return Rec.States.Contains("virtual")
        End Function

        Public Function ExcludeFromBOM() As Boolean
            Return Rec.States.Contains("excluded")
        End Function

        Public Function IsPatternInstance() As Boolean
            Return Rec.States.Contains("pattern")
        End Function

        Public Function IsMirrored() As Boolean
            Return Rec.States.Contains("mirrored")
        End Function

        Public Function IsEnvelope() As Boolean
            Return Rec.States.Contains("envelope")
        End Function

        Public Function IsSmartComponent() As Boolean
            Return Rec.States.Contains("smart")
        End Function

        Public Function IsFixed() As Boolean
            Return Rec.States.Contains("fixed")
        End Function
    End Class

    ''' <summary>
    ''' No members in this stub, unlike the SolidWorks component interface.
    ''' </summary>
    Public Class Component
    End Class

    Public Class Feature
        Friend Doc As ModelDoc2, FName As String, Type As String = "", Suppressed As Boolean
        Friend Parents As New List(Of String), Dims As New List(Of Dimension)
        Friend Data As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(d As ModelDoc2, n As String)
            Doc = d : FName = n
        End Sub

        Public Property Name As String
            Get
                Return FName
            End Get
            Set(value As String)
                FName = value
                Doc.Dirty = True
            End Set
        End Property

        Public Function GetTypeName2() As String
            Return Type
        End Function

        Public Function IsSuppressed() As Boolean
            Return Suppressed
        End Function

        Public Function GetNextFeature() As Feature
            Dim i = Doc.Feats.IndexOf(Me) + 1
            Return If(i < Doc.Feats.Count, Doc.Feats(i), Nothing)
        End Function

        ' Nothing when the feature has no parents.
        Public Function GetParents() As Object
            Dim l = Parents.Select(Function(n) Doc.Feats.FirstOrDefault(Function(f) Same(f.FName, n))).Where(Function(f) f IsNot Nothing).Cast(Of Object).ToArray()
            Return If(l.Length = 0, Nothing, l)
        End Function

        Public Function GetFirstDisplayDimension() As DisplayDimension
            Return If(Dims.Count = 0, Nothing, New DisplayDimension With {.Dimension = Dims(0)})
        End Function

        Public Function GetNextDisplayDimension(Previous As DisplayDimension) As DisplayDimension
            Dim i = Dims.IndexOf(Previous.Dimension) + 1
            Return If(i < Dims.Count, New DisplayDimension With {.Dimension = Dims(i)}, Nothing)
        End Function

        ' The feature's data lines, as an object of its kind: sheet metal, structural member (weldment), pattern.
        Public Function GetDefinition() As Object
            Dim o As IBag
            If Same(Type, "SheetMetal") Then
                o = New SheetMetalFeatureData()
            ElseIf Same(Type, "WeldMemberFeat") Then
                o = New StructuralMemberFeatureData()
            ElseIf Type.EndsWith("Pattern", StringComparison.OrdinalIgnoreCase) Then
                o = New PatternFeatureData()
            Else
                Return Nothing
            End If
            o.Bag = New Dictionary(Of String, String)(Data, StringComparer.OrdinalIgnoreCase)
            Fill(o, o.Bag)
            If TypeOf o Is StructuralMemberFeatureData Then Fill(CType(o, StructuralMemberFeatureData).Group, o.Bag)
            Return o
        End Function

        Public Function ModifyDefinition(Definition As Object, TopDoc As Object, Component As Object) As Boolean
            Dim o = TryCast(Definition, IBag)
            If o Is Nothing Then Return False
            Take(o, o.Bag)
            If TypeOf o Is StructuralMemberFeatureData Then Take(CType(o, StructuralMemberFeatureData).Group, o.Bag)
            Data = New Dictionary(Of String, String)(o.Bag, StringComparer.OrdinalIgnoreCase)
            Doc.Dirty = True
            Return True
        End Function
    End Class

    Public Class DisplayDimension
        Friend Dimension As Dimension

        ''' <summary>
        ''' Index is ignored and the one stored dimension is always returned, unlike SolidWorks,
        ''' where the index picks among the dimensions a display dimension holds.
        ''' </summary>
        Public Function GetDimension2(Index As Integer) As Dimension
            Return Dimension
        End Function
    End Class

    ' Kept in metres (radians for an angle); Value is in millimetres (degrees).
    Public Class Dimension
        Friend Feat As Feature, DName As String, Sys As Double, Driven As Boolean, Angle As Boolean, Tol As Double()

        Friend Sub New(f As Feature, n As String, text As String)
            Feat = f : DName = n
            Dim w = text.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Sys = Double.Parse(w(0), Inv)
            Driven = w.Contains("driven", StringComparer.OrdinalIgnoreCase)
            Angle = w.Contains("angle", StringComparer.OrdinalIgnoreCase)
            Dim t = Array.FindIndex(w, Function(s) Same(s, "tolerance"))
            If t > 0 Then Tol = w.Skip(t + 1).Take(3).Select(Function(s) Double.Parse(s, Inv)).ToArray()
        End Sub

        Friend Function Text() As String
            Return Sys.ToString("R", Inv) & If(Driven, " driven", "") & If(Angle, " angle", "") &
                If(Tol Is Nothing, "", " tolerance " & String.Join(" ", Tol.Select(Function(x) x.ToString("R", Inv))))
        End Function

        Public Property Name As String
            Get
                Return DName
            End Get
            Set(value As String)
                DName = value
                Feat.Doc.Dirty = True
            End Set
        End Property

        Public ReadOnly Property FullName As String
            Get
                Return DName & "@" & Feat.FName
            End Get
        End Property

        ' A driven dimension keeps its value.
        Public Property SystemValue As Double
            Get
                Return Sys
            End Get
            Set(value As Double)
                If Driven Then Return
                Sys = value
                Feat.Doc.Dirty = True
            End Set
        End Property

        Public Property Value As Double
            Get
                Return Sys * If(Angle, 180 / Math.PI, 1000)
            End Get
            Set(value As Double)
                SystemValue = value / If(Angle, 180 / Math.PI, 1000)
            End Set
        End Property

        ' The same value in every configuration.
        Public Function GetSystemValue2(Config As String) As Double
            Return Sys
        End Function

        ' Returns 0 set, 1 the dimension is driven.
        Public Function SetSystemValue2(NewValue As Double, WhichConfigurations As Integer) As Integer
            If Driven Then Return 1
            SystemValue = NewValue
            Return 0
        End Function

        Public ReadOnly Property DrivenState As swconst.swDimensionDrivenState_e
            Get
                Return If(Driven, swconst.swDimensionDrivenState_e.swDimensionDriven, swconst.swDimensionDrivenState_e.swDimensionDriving)
            End Get
        End Property
    End Class

    Public Class SketchPoint
        Public Property X As Double
        Public Property Y As Double
        Public Property Z As Double
    End Class

    ' Feature definitions: each property is the feature's data line of the same name (see README).
    Public Class SheetMetalFeatureData
        Implements IBag
        Friend Property Bag As Dictionary(Of String, String) Implements IBag.Bag
        Public Property BendRadius As Double
        Public Property Thickness As Double
        Public Property AutoReliefType As Integer
        Public Property UseAutoRelief As Boolean
        Public Property ReliefRatio As Double

        Public Function GetCustomBendAllowance() As CustomBendAllowance
            Dim c As New CustomBendAllowance()
            Fill(c, Bag, "Bend.")
            Return c
        End Function

        Public Function SetCustomBendAllowance(BendAllowance As CustomBendAllowance) As Boolean
            Take(BendAllowance, Bag, "Bend.")
            Return True
        End Function

        Public Function SetUseGaugeTable(Use As Boolean, FileName As String) As Boolean
            Bag("UseGaugeTable") = If(Use, "1", "0")
            Bag("GaugeTable") = FileName
            Return True
        End Function

        Public Sub SetOverrideDefaultParameter2(Which As Integer, Override As Boolean)
            Bag("OverrideDefault" & Which) = If(Override, "1", "0")
        End Sub
    End Class

    Public Class CustomBendAllowance
        Public Property [Type] As Integer
        Public Property BendTableFile As String
        Public Property KFactor As Double
        Public Property BendAllowance As Double
        Public Property BendDeduction As Double
    End Class

    Public Class StructuralMemberFeatureData
        Implements IBag
        Friend Property Bag As Dictionary(Of String, String) Implements IBag.Bag
        Friend Group As New StructuralMemberGroup()
        Public Property WeldmentProfilePath As String

        ' One group, whose properties are data lines of the feature as well.
        Public ReadOnly Property Groups As Object
            Get
                Return New Object() {Group}
            End Get
        End Property

        ''' <summary>
        ''' Does nothing and always returns True here, and ReleaseSelectionAccess has an empty body,
        ''' unlike SolidWorks, where these calls gain and release access to the selections that
        ''' define the feature.
        ''' </summary>
        Public Function AccessSelections(TopDoc As Object, Component As Object) As Boolean
            Return True
        End Function

        Public Sub ReleaseSelectionAccess()
        End Sub
    End Class

    Public Class StructuralMemberGroup
        Public Property ApplyCornerTreatment As Boolean
        Public Property CornerTreatmentType As Integer
        Public Property GapWithinGroup As Double
        Public Property GapForOtherGroups As Double
        Public Property MirrorProfile As Boolean
        Public Property MirrorProfileAxis As Integer
        Public Property Angle As Double
        Public Property AlignmentVector As String
        Public Property AlignAxis As Integer
        Public Property LocateProfilePoint As SketchPoint
    End Class

    Friend Class PatternFeatureData
        Implements IBag
        Friend Property Bag As Dictionary(Of String, String) Implements IBag.Bag
        Public Property SkippedItemArray As Integer()

        Public Sub ReleaseSelectionAccess()
        End Sub
    End Class

    ''' <summary>
    ''' No members in this stub, unlike the SolidWorks equation manager.
    ''' </summary>
    Public Class EquationMgr
    End Class
End Namespace

Namespace SolidWorks.Interop.swconst
    Public Enum swDocumentTypes_e
        swDocPART = 1
        swDocASSEMBLY = 2
    End Enum
    Public Enum swOpenDocOptions_e
        swOpenDocOptions_Silent = 1
        swOpenDocOptions_LoadLightweight = 128
    End Enum
    Public Enum swSaveAsOptions_e
        swSaveAsOptions_Silent = 1
        swSaveAsOptions_SaveReferenced = 4
    End Enum
    Public Enum swWindowState_e
        swWindowNormal = 1
    End Enum
    Public Enum swMateType_e
        swMateCOINCIDENT = 0
        swMateCOORDINATE = 20
    End Enum
    Public Enum swMateAlign_e
        swMateALIGN_ANTI_ALIGNED = 1
    End Enum
    Public Enum swSelectOption_e
        swSelectOptionDefault = 0
    End Enum
    Public Enum swToolboxPartType_e
        swToolboxStandardComponent = 1
    End Enum
    Public Enum swAddComponentConfigOptions_e
        swAddComponentConfigOptions_CurrentSelectedConfig = 0
    End Enum
    Public Enum swDimensionDrivenState_e
        swDimensionDriven = 1
        swDimensionDriving = 2
    End Enum
End Namespace
