' Stand-in for the SolidWorks API (a CAD system): not a rebuild. This file reads and writes the stand-in's
' documents (plain text files, see README) and keeps the documents that the one running application has loaded.
Namespace SolidWorks.Interop.sldworks
    Friend Interface IBag
        Property Bag As Dictionary(Of String, String)
    End Interface

    Friend Class CompRec
        Friend Name As String, Path As String = "", Config As String = ""
        Friend States As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    End Class

    Friend Class Pick
        Friend Obj As Object, Comp As Component2, Text As String, Mark As Integer
    End Class

    Friend Module Store
        Friend ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Friend Loaded As New Dictionary(Of String, ModelDoc2)
        Friend Windows As New List(Of ModelDoc2)
        Private ReadOnly Kinds As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"RefPlane", "PLANE"}, {"RefAxis", "AXIS"}, {"CoordSys", "COORDSYS"}, {"RefPoint", "DATUMPOINT"},
            {"ProfileFeature", "SKETCH"}, {"3DProfileFeature", "SKETCH"}}

        Friend Function Same(a As String, b As String) As Boolean
            Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
        End Function

        Friend Function FileOf(p As String) As String
            Return p.Substring(p.LastIndexOfAny({"\"c, "/"c}) + 1)
        End Function

        Friend Function DirOf(p As String) As String
            Return p.Substring(0, p.LastIndexOfAny({"\"c, "/"c}) + 1)
        End Function

        Friend Function KindOf(p As String) As Integer
            Dim f = FileOf(p)
            Return Array.IndexOf({"SLDPRT", "SLDASM", "SLDDRW"}, f.Substring(f.LastIndexOf("."c) + 1).ToUpperInvariant()) + 1
        End Function

        ' Selection kind of a feature type: PLANE, AXIS, COORDSYS, DATUMPOINT, SKETCH, MATE or BODYFEATURE.
        Friend Function KindOfFeature(t As String) As String
            If Kinds.ContainsKey(t) Then Return Kinds(t)
            ' Every feature type not in the table and not starting with "Mate" is given
            ' BODYFEATURE here, whereas SolidWorks selects some other feature types under their
            ' own selection types, such as FTRFOLDER for feature folders.
            Return If(t.StartsWith("Mate", StringComparison.OrdinalIgnoreCase), "MATE", "BODYFEATURE")
        End Function

        ' The file on this system for a path as the code gives it: "\" joined and of any letter case.
        Friend Function DiskPath(p As String) As String
            If IO.Path.DirectorySeparatorChar = "\"c Then Return p
            p = p.Replace("\"c, "/"c)
            If File.Exists(p) OrElse Directory.Exists(p) Then Return p
            Dim cur = If(p.StartsWith("/"), "/", "")
            For Each part In p.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim nxt = cur & part, here = If(cur = "", ".", cur)
                If Not File.Exists(nxt) AndAlso Not Directory.Exists(nxt) AndAlso Directory.Exists(here) Then
                    Dim hit = Directory.GetFileSystemEntries(here).Select(Function(e) FileOf(e)).FirstOrDefault(Function(n) Same(n, part))
                    If hit IsNot Nothing Then nxt = cur & hit
                End If
                cur = nxt & "/"
            Next
            Return cur.Substring(0, cur.Length - 1)
        End Function

        Friend Function PathKey(p As String) As String
            Return IO.Path.GetFullPath(DiskPath(p)).ToLowerInvariant()
        End Function

        Private Function Rooted(p As String) As Boolean
            Return p.StartsWith("\") OrElse p.StartsWith("/") OrElse p.Contains(":")
        End Function

        ' A path written in a document, relative to the document's folder or absolute, as the code sees it.
        Friend Function FullOf(doc As String, p As String) As String
            Return If(Rooted(p), p, DirOf(doc) & p)
        End Function

        Friend Function RelOf(doc As String, p As String) As String
            Dim d = DirOf(doc)
            If p.Replace("\"c, "/"c).StartsWith(d.Replace("\"c, "/"c), StringComparison.OrdinalIgnoreCase) Then Return p.Substring(d.Length)
            Return If(Rooted(p), p, IO.Path.GetFullPath(DiskPath(p)))
        End Function

        Friend Function Flag(v As String) As Boolean
            Return Array.IndexOf({"1", "yes", "true"}, v.ToLowerInvariant()) >= 0
        End Function

        Friend Function ReadFile(p As String) As ModelDoc2
            Dim k = KindOf(p), f = DiskPath(p)
            If k = 0 OrElse Not File.Exists(f) Then Return Nothing
            Dim d As ModelDoc2 = If(k = swconst.swDocumentTypes_e.swDocASSEMBLY, New AssemblyDoc(), New ModelDoc2())
            d.FilePath = p : d.Kind = k
            Dim sec = "", feat As Feature = Nothing, comp As CompRec = Nothing, bag As Dictionary(Of String, String) = Nothing
            For Each raw In File.ReadAllLines(f)
                Dim l = raw.Trim()
                If l = "" OrElse l.StartsWith(";") OrElse l.StartsWith("#") Then Continue For
                If l.StartsWith("[") AndAlso l.EndsWith("]") Then
                    l = l.Substring(1, l.Length - 2).Trim()
                    Dim sp = l.IndexOf(" "c), n = If(sp < 0, "", l.Substring(sp + 1).Trim())
                    sec = If(sp < 0, l, l.Substring(0, sp)).ToLowerInvariant()
                    Select Case sec
                        Case "properties" : bag = d.Props("")
                        Case "configuration" : d.AddCfg(n) : bag = d.Props(n)
                        Case "feature" : feat = New Feature(d, n) : d.Feats.Add(feat)
                        Case "component" : comp = New CompRec With {.Name = n} : d.Comps.Add(comp)
                    End Select
                    Continue For
                End If
                Dim eq = l.IndexOf("="c)
                If eq < 0 Then Throw New InvalidDataException(p & ": " & raw)
                Dim key = l.Substring(0, eq).Trim(), v = l.Substring(eq + 1).Trim(), lk = key.ToLowerInvariant()
                Select Case sec
                    Case "document"
                        If lk = "activeconfiguration" Then d.ActiveCfg = v
                        If lk = "toolbox" Then d.Toolbox = Same(v, "standard")
                        If lk = "reference" Then d.Refs.Add(FullOf(p, v))
                        If lk = "material" Then d.Mat = v
                    Case "properties", "configuration" : bag(key) = v
                    Case "feature"
                        If lk = "type" Then
                            feat.Type = v
                        ElseIf lk = "suppressed" Then
                            feat.Suppressed = Flag(v)
                        ElseIf lk = "parents" Then
                            feat.Parents.AddRange(v.Split(","c).Select(Function(s) s.Trim()).Where(Function(s) s <> ""))
                        ElseIf lk.StartsWith("dim ") Then
                            feat.Dims.Add(New Dimension(feat, key.Substring(4).Trim().Split("@"c)(0), v))
                        Else
                            feat.Data(key) = v
                        End If
                    Case "component"
                        If lk = "path" Then comp.Path = FullOf(p, v)
                        If lk = "configuration" Then comp.Config = v
                        If lk = "state" Then comp.States.UnionWith(v.Split({" "c, ","c}, StringSplitOptions.RemoveEmptyEntries))
                End Select
            Next
            If d.Cfgs.Count = 0 Then d.AddCfg("Default")
            If Not d.Cfgs.Any(Function(c) Same(c, d.ActiveCfg)) Then d.ActiveCfg = d.Cfgs(0)
            Return d
        End Function

        Friend Sub WriteFile(d As ModelDoc2, p As String)
            Dim w As New List(Of String) From {"[Document]", "ActiveConfiguration = " & d.ActiveCfg}
            If d.Toolbox Then w.Add("Toolbox = standard")
            If d.Mat <> "" Then w.Add("Material = " & d.Mat)
            w.AddRange(d.Refs.Select(Function(r) "Reference = " & RelOf(p, r)))
            Section(w, "[Properties]", d.Props(""))
            For Each c In d.Cfgs
                Section(w, "[Configuration " & c & "]", d.Props(c))
            Next
            For Each f In d.Feats
                w.AddRange({"", "[Feature " & f.FName & "]", "Type = " & f.Type})
                If f.Suppressed Then w.Add("Suppressed = yes")
                If f.Parents.Count > 0 Then w.Add("Parents = " & String.Join(", ", f.Parents))
                w.AddRange(f.Data.Select(Function(kv) kv.Key & " = " & kv.Value))
                w.AddRange(f.Dims.Select(Function(m) "Dim " & m.DName & " = " & m.Text()))
            Next
            For Each c In d.Comps
                w.AddRange({"", "[Component " & c.Name & "]", "Path = " & RelOf(p, c.Path)})
                If c.Config <> "" Then w.Add("Configuration = " & c.Config)
                If c.States.Count > 0 Then w.Add("State = " & String.Join(" ", c.States))
            Next
            File.WriteAllLines(DiskPath(p), w)
        End Sub

        Private Sub Section(w As List(Of String), head As String, bag As Dictionary(Of String, String))
            w.AddRange({"", head})
            w.AddRange(bag.Select(Function(kv) kv.Key & " = " & kv.Value))
        End Sub

        ' The document at a path: the one already loaded, else read from its file (Nothing when there is none).
        Friend Function LoadDoc(p As String) As ModelDoc2
            Dim k = PathKey(p), d As ModelDoc2 = Nothing
            If Not Loaded.TryGetValue(k, d) Then
                d = ReadFile(p)
                If d IsNot Nothing Then Loaded(k) = d
            End If
            Return d
        End Function

        Friend Sub Show(d As ModelDoc2)
            Windows.Remove(d)
            Windows.Add(d)
        End Sub

        ' The loaded documents that the given ones reference (components, drawing models), themselves included.
        Friend Function Reach(start As IEnumerable(Of ModelDoc2)) As HashSet(Of ModelDoc2)
            Dim seen As New HashSet(Of ModelDoc2), todo As New Stack(Of ModelDoc2)(start)
            While todo.Count > 0
                Dim d = todo.Pop()
                If Not seen.Add(d) Then Continue While
                For Each p In d.Comps.Select(Function(c) c.Path).Concat(d.Refs)
                    Dim m As ModelDoc2 = Nothing
                    If Loaded.TryGetValue(PathKey(p), m) Then todo.Push(m)
                Next
            End While
            Return seen
        End Function

        ' Closing a window unloads (unsaved changes and all) what no open window still uses.
        Friend Sub Close(name As String)
            Dim d = Windows.LastOrDefault(Function(w) Same(FileOf(w.FilePath), name) OrElse PathKey(w.FilePath) = PathKey(name))
            If d Is Nothing Then Return
            Windows.Remove(d)
            Dim keep = Reach(Windows)
            For Each k In Loaded.Keys.ToList()
                If Not keep.Contains(Loaded(k)) Then Loaded.Remove(k)
            Next
        End Sub

        Friend Function ToText(v As Object) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is SketchPoint Then
                Dim s As SketchPoint = v
                Return String.Join(",", {s.X, s.Y, s.Z}.Select(Function(x) x.ToString("R", Inv)))
            End If
            If TypeOf v Is Integer() Then Return String.Join(",", CType(v, Integer()))
            If TypeOf v Is Boolean Then Return If(v, "1", "0")
            Return Convert.ToString(v, Inv)
        End Function

        Friend Function FromText(s As String, t As Type) As Object
            If s = "" Then Return Nothing
            If t Is GetType(SketchPoint) Then
                Dim x = s.Split(","c).Select(Function(n) Double.Parse(n, Inv)).ToArray()
                Return New SketchPoint With {.X = x(0), .Y = x(1), .Z = x(2)}
            End If
            If t Is GetType(Integer()) Then Return s.Split(","c).Select(Function(n) Integer.Parse(n.Trim())).ToArray()
            If t Is GetType(Boolean) Then Return Flag(s)
            Return Convert.ChangeType(s, t, Inv)
        End Function

        ' A feature definition's properties are the feature's data lines of the same name (after a prefix).
        Friend Sub Fill(o As Object, bag As Dictionary(Of String, String), Optional pre As String = "")
            For Each p In o.GetType().GetProperties(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                Dim v As String = Nothing
                If p.CanWrite AndAlso bag.TryGetValue(pre & p.Name, v) Then p.SetValue(o, FromText(v, p.PropertyType))
            Next
        End Sub

        Friend Sub Take(o As Object, bag As Dictionary(Of String, String), Optional pre As String = "")
            For Each p In o.GetType().GetProperties(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance)
                If Not p.CanWrite Then Continue For
                Dim t = ToText(p.GetValue(o))
                If bag.ContainsKey(pre & p.Name) OrElse (t <> "" AndAlso t <> "0") Then bag(pre & p.Name) = t
            Next
        End Sub
    End Module
End Namespace
