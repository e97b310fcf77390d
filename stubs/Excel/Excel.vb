' Stand-in for the Excel interop: workbooks are real .xlsx files read and written through ClosedXML (see README).
' Only the members AutoWorks calls. Passwords: Workbooks.Open checks the SHA-256 hashes that SaveAs keeps in the
' file's custom properties (PasswordHash = open password, WriteResPasswordHash = write password); "" means none.
' File paths may be joined with "\" as the code does.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel
    Public Enum XlReferenceStyle
        xlA1 = 1
        ''' <summary>
        ''' xlR1C1 is 2 in this stub, unlike Excel, where it is -4150.
        ''' </summary>
        xlR1C1 = 2
    End Enum
    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum
    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    <ProgId("Excel.Application")>
    Public Class Application
        Public Property DisplayAlerts As Boolean = True
        Public Property ReferenceStyle As XlReferenceStyle = XlReferenceStyle.xlA1
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Dim b = Workbooks.Books.Last()
                Return New Worksheet(b, If(b.X.Worksheets.FirstOrDefault(Function(w) w.TabActive), b.X.Worksheet(1)))
            End Get
        End Property
        Public Sub Quit()
            For Each b In Workbooks.Books.ToArray() : b.Close() : Next
        End Sub
    End Class
    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Friend ReadOnly App As Application, Books As New List(Of Workbook)
        Friend Sub New(a As Application)
            App = a
        End Sub
        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing,
                             Optional Format As Object = Nothing, Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing,
                             Optional IgnoreReadOnlyRecommended As Object = Nothing, Optional Origin As Object = Nothing, Optional Delimiter As Object = Nothing,
                             Optional Editable As Object = Nothing, Optional Notify As Object = Nothing, Optional Converter As Object = Nothing,
                             Optional AddToMru As Object = Nothing, Optional Local As Object = Nothing, Optional CorruptLoad As Object = Nothing) As Workbook
            ' A password here is only a hash compared with a custom property, and the file stays
            ' an ordinary unencrypted .xlsx, unlike Excel, which encrypts a workbook saved with an
            ' open password; ReadOnly, UpdateLinks and the other options are ignored.
            Filename = OnDisk(Filename)
            If Not File.Exists(Filename) Then Throw New COMException("'" & Filename & "' could not be found.")
            Dim b As New Workbook(App, New XLWorkbook(New MemoryStream(File.ReadAllBytes(Filename))))
            For Each k In {"PasswordHash", "WriteResPasswordHash"}
                Dim p = b.X.CustomProperties.FirstOrDefault(Function(c) c.Name = k)
                Dim given = Hash(If(k = "PasswordHash", Password, WriteResPassword))
                If p IsNot Nothing AndAlso CStr(p.Value) <> "" AndAlso CStr(p.Value) <> given Then
                    b.X.Dispose()
                    Throw New COMException("The password for '" & Filename & "' is not correct.")
                End If
                If p IsNot Nothing Then b.Hashes(k) = CStr(p.Value)
            Next
            Books.Add(b)
            Return b
        End Function
        ' A path as the code gives it, joined with "\", on this system.
        Friend Shared Function OnDisk(p As String) As String
            Return If(Path.DirectorySeparatorChar = "/"c, p.Replace("\"c, "/"c), p)
        End Function
        Friend Shared Function Hash(pass As Object) As String
            If pass Is Nothing OrElse TypeOf pass Is System.Reflection.Missing OrElse CStr(pass) = "" Then Return ""
            Using s = Security.Cryptography.SHA256.Create()
                Return BitConverter.ToString(s.ComputeHash(Text.Encoding.UTF8.GetBytes(CStr(pass)))).Replace("-", "")
            End Using
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly App As Application, X As XLWorkbook, Hashes As New Dictionary(Of String, String)
        Friend Sub New(a As Application, w As XLWorkbook)
            App = a : X = w
        End Sub
        Public ReadOnly Property Worksheets As New Sheets(Me)
        Public ReadOnly Property Names As Names
            Get
                Return New Names(X)
            End Get
        End Property
        Public Sub SaveAs(Filename As Object, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing,
                          Optional CreateBackup As Object = Nothing, Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange,
                          Optional ConflictResolution As Object = Nothing, Optional AddToMru As Object = Nothing, Optional TextCodepage As Object = Nothing,
                          Optional TextVisualLayout As Object = Nothing, Optional Local As Object = Nothing)
            ' FileFormat is ignored, and the file is always written by ClosedXML, unlike Excel,
            ' which saves in the format given.
            If Password IsNot Nothing AndAlso Not TypeOf Password Is System.Reflection.Missing Then Hashes("PasswordHash") = Workbooks.Hash(Password)
            If WriteResPassword IsNot Nothing AndAlso Not TypeOf WriteResPassword Is System.Reflection.Missing Then Hashes("WriteResPasswordHash") = Workbooks.Hash(WriteResPassword)
            For Each k In Hashes.Keys
                If X.CustomProperties.Any(Function(c) c.Name = k) Then X.CustomProperties.Delete(k)
                If Hashes(k) <> "" Then X.CustomProperties.Add(k, Hashes(k))
            Next
            X.SaveAs(Workbooks.OnDisk(CStr(Filename)))
        End Sub
        ' Closes without saving, as Excel does with its alerts off.
        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
            ' SaveChanges and Filename are ignored and nothing is written, unlike Excel, where
            ' SaveChanges:=True saves the workbook before closing.
            App.Workbooks.Books.Remove(Me)
            X.Dispose()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly B As Workbook
        Friend Sub New(b As Workbook)
            Me.B = b
        End Sub
        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                Return New Worksheet(B, If(TypeOf Index Is String, B.X.Worksheet(CStr(Index)), B.X.Worksheet(CInt(Index))))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return B.X.Worksheets.Count
            End Get
        End Property
    End Class

    Public Class Worksheet
        Friend ReadOnly B As Workbook, S As IXLWorksheet
        Friend Sub New(b As Workbook, s As IXLWorksheet)
            Me.B = b : Me.S = s
        End Sub
        Public ReadOnly Property Name As String
            Get
                Return S.Name
            End Get
        End Property
        Public ReadOnly Property Cells(RowIndex As Object, ColumnIndex As Object) As Range
            Get
                Return New Range(Me, S.Cell(CInt(RowIndex), CInt(ColumnIndex)).AsRange())
            End Get
        End Property
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim a = If(TypeOf Cell1 Is Range, CType(Cell1, Range).R.RangeAddress.FirstAddress.ToStringRelative(), CStr(Cell1))
                If Cell2 Is Nothing Then Return New Range(Me, S.Range(a))
                Return New Range(Me, S.Range(a & ":" & If(TypeOf Cell2 Is Range, CType(Cell2, Range).R.RangeAddress.LastAddress.ToStringRelative(), CStr(Cell2))))
            End Get
        End Property
        Public ReadOnly Property Hyperlinks As New Hyperlinks()
        Public ReadOnly Property Shapes As Shapes
            Get
                Return New Shapes(S)
            End Get
        End Property
    End Class

    Public Class Range
        Friend ReadOnly W As Worksheet, R As IXLRange
        Friend Sub New(w As Worksheet, r As IXLRange)
            Me.W = w : Me.R = r
        End Sub
        ' Reads like Excel: formulas evaluated, empty = Nothing; text that reads as a number is stored as one.
        Public Property Value As Object
            Get
                Dim v = R.FirstCell().Value
                Select Case v.Type
                    Case XLDataType.Blank : Return Nothing
                    Case XLDataType.Number : Return v.GetNumber()
                    Case XLDataType.Boolean : Return v.GetBoolean()
                    Case XLDataType.DateTime : Return v.GetDateTime()
                    Case XLDataType.TimeSpan : Return v.GetTimeSpan().TotalDays
                    Case Else : Return v.ToString()
                End Select
            End Get
            Set(v As Object)
                Dim d As Double
                For Each c In R.Cells()
                    If v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
                        c.Clear(XLClearOptions.Contents)
                    ElseIf TypeOf v Is String AndAlso CStr(v).Length > 1 AndAlso CStr(v).StartsWith("=") Then
                        If W.B.App.ReferenceStyle = XlReferenceStyle.xlR1C1 Then c.FormulaR1C1 = CStr(v).Substring(1) Else c.FormulaA1 = CStr(v).Substring(1)
                    ElseIf TypeOf v Is String AndAlso Double.TryParse(CStr(v), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) AndAlso Not Double.IsNaN(d) AndAlso Not Double.IsInfinity(d) Then
                        c.Value = d
                    ElseIf TypeOf v Is Boolean Then
                        c.Value = CBool(v)
                    ElseIf TypeOf v Is Date Then
                        c.Value = CDate(v)
                    ElseIf TypeOf v Is String OrElse TypeOf v Is Char Then
                        c.Value = CStr(v)
                    ElseIf IsNumeric(v) Then
                        c.Value = CDbl(v)
                    Else
                        c.Value = v.ToString()
                    End If
                Next
            End Set
        End Property
        ' Positions and sizes in points, from the column widths (characters) and row heights.
        Private Function ColPt(a As Integer, z As Integer) As Double
            Return Enumerable.Range(a, Math.Max(z - a + 1, 0)).Sum(Function(c) Math.Truncate(W.S.Column(c).Width * 7 + 5) * 0.75)
        End Function
        Public ReadOnly Property Left As Double
            Get
                Return ColPt(1, R.RangeAddress.FirstAddress.ColumnNumber - 1)
            End Get
        End Property
        Public ReadOnly Property Top As Double
            Get
                Return Enumerable.Range(1, R.RangeAddress.FirstAddress.RowNumber - 1).Sum(Function(n) W.S.Row(n).Height)
            End Get
        End Property
        Public ReadOnly Property Width As Double
            Get
                Return ColPt(R.RangeAddress.FirstAddress.ColumnNumber, R.RangeAddress.LastAddress.ColumnNumber)
            End Get
        End Property
        Public Property RowHeight As Double
            Get
                Return W.S.Row(R.RangeAddress.FirstAddress.RowNumber).Height
            End Get
            Set(v As Double)
                For n = R.RangeAddress.FirstAddress.RowNumber To R.RangeAddress.LastAddress.RowNumber
                    W.S.Row(n).Height = v
                Next
            End Set
        End Property
        Public ReadOnly Property Borders As New Borders(Me)
        Public ReadOnly Property Interior As New Interior(Me)
        Public ReadOnly Property Font As New Font(Me)
        Public Sub Merge()
            R.Merge()
        End Sub
    End Class

    Public Class Borders
        Private ReadOnly G As Range
        Friend Sub New(g As Range)
            Me.G = g
        End Sub
        Public WriteOnly Property LineStyle As Object
            Set(v As Object)
                ' Any style other than xlContinuous removes the border, and the style goes to both
                ' the outer and inner edges, unlike Excel, where xlDash and the other styles draw
                ' their own lines.
                Dim st = If(CInt(v) = XlLineStyle.xlContinuous, XLBorderStyleValues.Thin, XLBorderStyleValues.None)
                G.R.Style.Border.OutsideBorder = st
                G.R.Style.Border.InsideBorder = st
            End Set
        End Property
    End Class

    ' Colours as Excel gives them: red + green * 256 + blue * 65536; no fill reads as white.
    Public Class Interior
        Private ReadOnly G As Range
        Friend Sub New(g As Range)
            Me.G = g
        End Sub
        Public Property Color As Object
            Get
                Dim f = G.R.FirstCell().Style.Fill
                If f.PatternType = XLFillPatternValues.None OrElse Not f.BackgroundColor.ColorType = XLColorType.Color Then Return 16777215.0
                Dim c = f.BackgroundColor.Color
                Return CDbl(c.R + c.G * 256 + c.B * 65536)
            End Get
            Set(v As Object)
                Dim n = CInt(v)
                G.R.Style.Fill.PatternType = XLFillPatternValues.Solid
                G.R.Style.Fill.BackgroundColor = XLColor.FromArgb(n And 255, (n >> 8) And 255, (n >> 16) And 255)
            End Set
        End Property
    End Class

    Public Class Font
        Private ReadOnly G As Range
        Friend Sub New(g As Range)
            Me.G = g
        End Sub
        Public Property Bold As Object
            Get
                Return G.R.FirstCell().Style.Font.Bold
            End Get
            Set(v As Object)
                G.R.Style.Font.Bold = CBool(v)
            End Set
        End Property
    End Class

    Public Class Hyperlinks
        ' SubAddress "R7C26" is read in R1C1 style when the application is set to it; the link stays on Anchor's sheet.
        Public Function Add(Anchor As Object, Address As String, Optional SubAddress As Object = Nothing,
                            Optional ScreenTip As Object = Nothing, Optional TextToDisplay As Object = Nothing) As Object
            ' ScreenTip is ignored, SubAddress is dropped when Address is given, and the Range is
            ' returned where Excel returns a Hyperlink.
            Dim a = CType(Anchor, Range), cell = a.R.FirstCell(), sb = If(SubAddress Is Nothing, "", CStr(SubAddress))
            Dim m = Text.RegularExpressions.Regex.Match(sb, "^R(\d+)C(\d+)$", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If m.Success AndAlso a.W.B.App.ReferenceStyle = XlReferenceStyle.xlR1C1 Then sb = XLHelper.GetColumnLetterFromNumber(CInt(m.Groups(2).Value)) & m.Groups(1).Value
            If Address <> "" Then
                cell.SetHyperlink(New XLHyperlink(New Uri(Address, UriKind.RelativeOrAbsolute)))
            Else
                cell.SetHyperlink(New XLHyperlink("'" & cell.Worksheet.Name & "'!" & sb))
            End If
            If TextToDisplay IsNot Nothing Then a.Value = TextToDisplay
            Return a
        End Function
    End Class

    Public Class Shapes
        Private ReadOnly S As IXLWorksheet
        Friend Sub New(s As IXLWorksheet)
            Me.S = s
        End Sub
        ' Left, Top, Width, Height in points; a negative size keeps the picture's own.
        Public Function AddPicture(Filename As String, LinkToFile As Object, SaveWithDocument As Object,
                                   Left As Single, Top As Single, Optional Width As Single = -1, Optional Height As Single = -1) As Shape
            ' LinkToFile and SaveWithDocument are ignored and the picture is always embedded,
            ' unlike Excel, which can link to the file instead.
            Dim p = S.AddPicture(Workbooks.OnDisk(Filename)).MoveTo(CInt(Left / 0.75), CInt(Top / 0.75))
            If Width >= 0 AndAlso Height >= 0 Then p.WithSize(CInt(Width / 0.75), CInt(Height / 0.75))
            Return New Shape With {.Name = p.Name}
        End Function
    End Class
    Public Class Shape
        Public Property Name As String
    End Class

    Public Class Names
        Implements IEnumerable(Of Name)
        Private ReadOnly L As New List(Of Name)
        Friend Sub New(x As XLWorkbook)
            For Each n In x.DefinedNames
                L.Add(New Name With {.Name = n.Name, .Value = "=" & n.RefersTo})
            Next
            For Each s In x.Worksheets
                For Each n In s.DefinedNames
                    L.Add(New Name With {.Name = s.Name & "!" & n.Name, .Value = "=" & n.RefersTo})
                Next
            Next
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return L.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of Name) Implements IEnumerable(Of Name).GetEnumerator
            Return L.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return L.GetEnumerator()
        End Function
    End Class
    ' Value is what the name refers to, as "=Sheet1!$C$2:$C$9".
    Public Class Name
        Public Property Name As String
        Public Property Value As String
    End Class
End Namespace
