Imports System.Data.SQLite
Imports Microsoft.Win32

''' <summary>
''' 全局变量与公用函数：各窗体共用的提示、授权状态、语言表、打包设置与工具函数。
''' </summary>
Public Module PublicVariables

    '提示信息与网址
    Public msgStr As String = ""
    Public G_SksInfo As String = ""
    ''' <summary>
    ''' Both addresses are read from the application settings when the module's fields are first
    ''' initialized.
    ''' </summary>
    Public G_MainPage As String = My.Settings.MainPage
    Public G_MoreInfo As String = My.Settings.MoreInfo
    ''' <summary>
    ''' Stays empty until RegLoad builds it from the register server setting and the three values
    ''' below.
    ''' </summary>
    Public G_RegPage As String = ""
    Public Email As String = "info@mailhost.example"
    Public G_SOFT_ID As String = ""
    Public G_CompanyName As String = ""
    Public G_MCID As String = ""

    '授权状态：未注册，仅由此处的初值决定
    Public G_RegOK As Boolean = False
    ''' <summary>
    ''' Declares four flags, indexes 0 to 3, all False until set; WriteExcel returns at once unless
    ''' index 3 is True.
    ''' </summary>
    Public G_RegEdition(3) As Boolean
    Public g_RegDemo As Boolean = False
    Public Const g_TreeCount As Integer = 10
    Public Const g_DimCount As Integer = 10
    Public G_RegCode(,) As String
    Public G_ConfigKeyOK As Boolean = False

    '语言表 (ID, 文本)；G_Language 为导入时的暂存表
    Public G_Languages(,) As String
    ''' <summary>
    ''' Each language table holds an ID in column 0 and its text in column 1; GetLanguage searches
    ''' G_Languages, then G_LanguageTips, then G_LanguageMax.
    ''' </summary>
    Public G_LanguageTips(,) As String
    Public G_LanguageMax(,) As String
    ''' <summary>
    ''' GetLanguage never searches G_Language; only the three tables above are searched.
    ''' </summary>
    Public G_Language(,) As String
    Public G_LanguageSwitch As Boolean = False

    '产品分类：体验版示例数据的公司键，界面显示为"MelvoVia免费体验版"
    Public Const G_EX_SK As String = "MelvoVia_EX"
    ''' <summary>
    ''' Starts as the constant key G_EX_SK until other code assigns a different key.
    ''' </summary>
    Public G_ComProd As String = G_EX_SK
    Public G_ParaList() As String

    'Excel 打开与写入密码，空为无密码
    Public G_ExcelOpenPass As String = ""
    ''' <summary>
    ''' WriteExcel passes both values to Workbooks.Open for the template and again to SaveAs. The
    ''' output workbook therefore gets the same open and write passwords.
    ''' </summary>
    Public G_ExcelWritePass As String = ""

    '打包设置 (PackSettings) 与尺寸改名 (ModifyDimName)
    Public G_ReNameReplace As Boolean = True
    Public G_RenameRule As String = "SK-<Code>-<Name>"
    Public G_Prefix As String = ""
    Public G_Suffix As String = "-{NEW}"
    Public G_IgnoreCase As Boolean = True
    Public G_Search As String = ""
    Public G_NewStr As String = ""
    Public G_PackLib As Boolean = True
    Public G_packOK As Boolean = False
    Public G_PackSettings As Boolean = False
    Public G_ModifyDimName As Integer = 0

    '默认数据库文件 (位于 Application.StartupPath)
    Public G_Config As String = "AutoWorks.db"

    '结构树 g_Tree(行, 列) 的列号
    Public Const Info_Comp As Integer = 0   '层级路径
    Public Const Info_Path As Integer = 1   '文件名
    Public Const Inst_Info As Integer = 2   '替换文件名
    Public Const Info_Cfg As Integer = 3    '配置
    Public Const Info_Cfgs As Integer = 4   '全部配置，以"|"连接
    ''' <summary>
    ''' WriteExcel sets the compress column to Y for any row whose note contains "压".
    ''' </summary>
    Public Const Info_Note As Integer = 5   '状态标记 压隐虚排阵镜封智固标
    ''' <summary>
    ''' Columns 7 to 11 have no constants. WriteExcel reads columns 7 to 10 as name, code, type and
    ''' material. A "-1" in column 11 marks a row that gets no parameter block of its own.
    ''' </summary>
    Public Const Just_Path As Integer = 6   '全路径

    ''' <summary>
    ''' 注册页地址：注册服务器地址加软件ID、公司名和机器码。此处不改变授权状态。
    ''' </summary>
    Public Sub RegLoad()
        ' Each part is escaped for use in a query string. & "" turns Nothing into "", because
        ' Uri.EscapeDataString throws on null.
        G_RegPage = My.Settings.RegServer & "?soft=" & Uri.EscapeDataString(G_SOFT_ID & "") _
            & "&company=" & Uri.EscapeDataString(G_CompanyName & "") & "&mcid=" & Uri.EscapeDataString(G_MCID & "")
    End Sub

    ''' <summary>
    ''' 小窗体用的语言查找：依次查 G_Languages、G_LanguageTips、G_LanguageMax，首个匹配的 ID 为准，
    ''' 文本为空或无匹配时返回 Text0。
    ''' </summary>
    Public Function GetLanguage(ByVal Text0 As String, ByVal ID As String) As String
        ' The result is Text0 unless a matching ID with non-empty text is found.
        GetLanguage = Text0
        For Each tbl As String(,) In {G_Languages, G_LanguageTips, G_LanguageMax}
            If tbl IsNot Nothing Then
                ' UBound(tbl) is the row bound. Only column 0 is compared, and the match must be
                ' exact and case-sensitive.
                For i As Integer = 0 To UBound(tbl)
                    If tbl(i, 0) = ID Then
                        If tbl(i, 1) <> "" Then GetLanguage = tbl(i, 1)
                        ' The first ID match ends the whole search, even when its text is empty.
                        ' If an ID has empty text in G_Languages and text in G_LanguageTips, the
                        ' result is still Text0.
                        Exit Function
                    End If
                Next
            End If
        Next
    End Function

    ''' <summary>
    ''' 按第一个 sep 截取左/右部分（不含 sep）；没有 sep 时返回整个字符串。
    ''' mode 为比较方式：0 区分大小写，1 不区分大小写 (CompareMethod)。
    ''' </summary>
    Public Function GetLeftStr(ByVal s As String, ByVal sep As String, ByVal mode As Integer) As String
        ' mode becomes the CompareMethod, so 0 is binary and 1 is text. GetLeftStr("A.B.C", ".",
        ' 0) gives "A".
        Dim p As Integer = InStr(1, s & "", sep, CType(mode, CompareMethod))
        If p = 0 Then Return s & ""
        Return Left(s, p - 1)
    End Function

    Public Function GetRightStr(ByVal s As String, ByVal sep As String, ByVal mode As Integer) As String
        Dim p As Integer = InStr(1, s & "", sep, CType(mode, CompareMethod))
        If p = 0 Then Return s & ""
        ' Mid starts after the whole separator, so multi-character separators work.
        ' GetRightStr("12.3", ".", 1) gives "3", which is how WriteExcel finds the part index of a
        ' TreeList row.
        Return Mid(s, p + Len(sep))
    End Function

    ''' <summary>
    ''' 按最后一个 sep 截取左/右部分，例如 GetRightStr2(路径, "\", 0) 为文件名。
    ''' </summary>
    Public Function GetLeftStr2(ByVal s As String, ByVal sep As String, ByVal mode As Integer) As String
        ' InStrRev with start -1 searches from the end. For "C:\a\b.x.xlsx", GetLeftStr2 with "\"
        ' gives "C:\a" and GetRightStr2 with "." gives "xlsx".
        Dim p As Integer = InStrRev(s & "", sep, -1, CType(mode, CompareMethod))
        If p = 0 Then Return s & ""
        Return Left(s, p - 1)
    End Function

    Public Function GetRightStr2(ByVal s As String, ByVal sep As String, ByVal mode As Integer) As String
        Dim p As Integer = InStrRev(s & "", sep, -1, CType(mode, CompareMethod))
        If p = 0 Then Return s & ""
        Return Mid(s, p + Len(sep))
    End Function

    ''' <summary>
    ''' 第一个 sign1 之后到下一个 sign2 之前的文本："支架【A;B】" 得 "A;B"；没有 sign1 时为空。
    ''' </summary>
    Public Function GetStrIn2Sign(ByVal s As String, ByVal sign1 As String, ByVal sign2 As String) As String
        ' Any missing sign2 makes GetLeftStr return the rest of the string. "a[b" with "[" and "]"
        ' gives "b".
        Dim p As Integer = InStr(s & "", sign1)
        If p = 0 Then Return ""
        Return GetLeftStr(Mid(s, p + Len(sign1)), sign2, 0)
    End Function

    ''' <summary>
    ''' 二维数组 arr(行, 列) 按行排序，返回新数组。keys 成对给出 (列号, 方向)：方向 0 升序，非 0 降序；
    ''' 两值均为数字时按数值比较，否则按字符比较。相同者保持原顺序。
    ''' </summary>
    Public Function Sort2DAdv(ByVal arr(,) As String, ByVal keys() As Integer, ByVal b1 As Boolean, ByVal b2 As Boolean) As String(,)
        ' Insertion sort over row indexes. The input array is only read, and a new array is filled
        ' at the end.
        If arr Is Nothing Then Return Nothing
        Dim rows As New List(Of Integer)
        For i As Integer = 0 To UBound(arr, 1)
            Dim p As Integer = rows.Count
            ' The new row moves ahead of an earlier row only while that row compares strictly
            ' greater. Equal rows therefore keep their input order.
            While p > 0 AndAlso SortCompare(arr, rows(p - 1), i, keys) > 0
                p -= 1
            End While
            rows.Insert(p, i)
        Next
        ' The result has the same bounds as arr. Row i of the result is input row rows(i).
        Dim result(UBound(arr, 1), UBound(arr, 2)) As String
        For i As Integer = 0 To rows.Count - 1
            For j As Integer = 0 To UBound(arr, 2)
                result(i, j) = arr(rows(i), j)
            Next
        Next
        Return result
    End Function

    Private Function SortCompare(ByVal arr(,) As String, ByVal a As Integer, ByVal b As Integer, ByVal keys() As Integer) As Integer
        ' keys are read in pairs. With an odd count, the last column has no direction and sorts
        ' ascending because of the k < UBound check.
        For k As Integer = 0 To UBound(keys) Step 2
            Dim x As String = arr(a, keys(k)) & "", y As String = arr(b, keys(k)) & ""
            Dim c As Integer
            ' "10" against "9" compares numerically, so 10 is greater. "10" against "a" falls back
            ' to ordinal character order.
            If IsNumeric(x) And IsNumeric(y) Then c = Val(x).CompareTo(Val(y)) Else c = String.CompareOrdinal(x, y)
            If k < UBound(keys) AndAlso keys(k + 1) <> 0 Then c = -c
            ' The first key that differs decides the order. Later keys only break ties.
            If c <> 0 Then Return c
        Next
        Return 0
    End Function

    ''' <summary>
    ''' 今天的日期，格式如 "YYYYMMDD"（Y 年、M 月、D 日）。
    ''' </summary>
    Public Function GetDateFormat(ByVal fmt As String) As String
        ' Y becomes y and D becomes d, while M stays uppercase, which .NET reads as month.
        ' "YYYYMMDD" becomes "yyyyMMdd", eight digits.
        Return Now.ToString(Replace(Replace(fmt, "Y", "y"), "D", "d"))
    End Function

    Private Function SQLiteSource(ByVal dbFile As String) As String
        ' An empty dbFile means the default database in the startup folder.
        If dbFile = "" Then dbFile = System.Windows.Forms.Application.StartupPath & "\" & G_Config
        Return "Data Source=" & dbFile.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' 查询 SQLite 数据库，dbFile 为空时用默认数据库；出错（如表不存在、文件不存在）返回 Nothing。
    ''' </summary>
    Public Function QuerySQLite(ByVal sql As String, ByVal dbFile As String, ByVal ParamArray values() As Object) As DataTable
        Try
            ' FailIfMissing makes a missing file an error, so this returns Nothing instead of
            ' creating a database as ExecuteSQLite does.
            Using cn As New SQLiteConnection(SQLiteSource(dbFile) & ";FailIfMissing=True")
                Dim dt As New DataTable
                Using da As New SQLiteDataAdapter(sql, cn)
                    ' Values bind in order to @p0, @p1 and so on. With no values, UBound is -1 and
                    ' the loop is skipped.
                    For i As Integer = 0 To UBound(values)
                        da.SelectCommand.Parameters.AddWithValue("@p" & i, values(i))
                    Next
                    da.Fill(dt)
                End Using
                Return dt
            End Using
        Catch ex As Exception
            ' Any error gives Nothing, so callers must test for Nothing before reading rows.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' 执行 SQL 语句，返回受影响的行数；数据库文件不存在时新建。出错时抛出异常，消息后附 tag 以便定位。
    ''' </summary>
    Public Function ExecuteSQLite(ByVal sql As String, ByVal tag As String, ByVal dbFile As String, ByVal ParamArray values() As Object) As Integer
        Try
            Using cn As New SQLiteConnection(SQLiteSource(dbFile))
                cn.Open()
                Using cmd As New SQLiteCommand(sql, cn)
                    For i As Integer = 0 To UBound(values)
                        cmd.Parameters.AddWithValue("@p" & i, values(i))
                    Next
                    Return cmd.ExecuteNonQuery()
                End Using
            End Using
        Catch ex As Exception
            ' Callers get a plain Exception whose message ends with the tag. The original
            ' exception type is not kept.
            Throw New Exception(ex.Message & vbCrLf & "Err: " & tag)
        End Try
    End Function

    ''' <summary>
    ''' The A alias is the ANSI entry point, so the strings are passed as ANSI.
    ''' </summary>
    Private Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Long

    ''' <summary>
    ''' 用系统默认程序（浏览器、邮件）打开网页地址或文件。
    ''' </summary>
    Public Sub OpenPage(ByVal page As String)
        ' Show command 1 opens a normal window. The handle is 0, so there is no owner window.
        ShellExecute(0, "open", page, "", "", 1)
    End Sub

    ''' <summary>
    ''' 选择文件：ext 为 "xlsx"、"exe"、"lng" 等扩展名，"lng*" 为语言包及其 Excel 源表，空为所有文件；取消返回空。
    ''' </summary>
    Public Function BrowseExcel(ByVal ext As String) As String
        BrowseExcel = ""
        Try
            Using dlg As New OpenFileDialog
                If ext = "" Then
                    dlg.Filter = "所有文件 (*.*)|*.*"
                ElseIf ext = "lng*" Then
                    dlg.Filter = "语言包 (*.lng;*.xlsx)|*.lng;*.xlsx"
                Else
                    ' For "xlsx" the filter reads "xlsx (*.xlsx)|*.xlsx".
                    dlg.Filter = ext & " (*." & ext & ")|*." & ext
                End If
                ' Slashes are turned into backslashes so later path splitting on "\" works.
                If dlg.ShowDialog() = DialogResult.OK Then BrowseExcel = Replace(dlg.FileName, "/", "\")
            End Using
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: BrowseExcel")
        End Try
    End Function

    ''' <summary>
    ''' 读取注册表 HKEY_LOCAL_MACHINE / HKEY_CURRENT_USER 下 subKey 的 name 值，没有时为空。
    ''' </summary>
    Public Function GetMachineKeyValue(ByVal subKey As String, ByVal name As String) As String
        Return GetKeyValue(Registry.LocalMachine, subKey, name)
    End Function

    Public Function GetRegKeyValue(ByVal subKey As String, ByVal name As String) As String
        Return GetKeyValue(Registry.CurrentUser, subKey, name)
    End Function

    Private Function GetKeyValue(ByVal root As RegistryKey, ByVal subKey As String, ByVal name As String) As String
        Try
            ' The key is opened read-only. A missing key gives Nothing, and the function then
            ' returns "".
            Using key As RegistryKey = root.OpenSubKey(subKey)
                ' A missing value name yields the "" default. & "" converts the object to a
                ' string, and errors are swallowed so the result is "".
                If key IsNot Nothing Then Return key.GetValue(name, "") & ""
            End Using
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' 文档类型（按扩展名）：零件 1，装配体 2，工程图 3，其他 0。
    ''' </summary>
    Public Function GetDocType(ByVal path As String) As Integer
        ' The extension after the last "." is upper-cased, so "a.sldasm" gives 2. A path with no
        ' "." is compared whole.
        Select Case GetRightStr2(path, ".", 0).ToUpper
            Case "SLDPRT" : Return 1
            Case "SLDASM" : Return 2
            Case "SLDDRW" : Return 3
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' 层级路径转为 SelectByID2 的组件名："TOP/SUB-1/PART-1" 得 "SUB-1@TOP/PART-1@SUB"：
    ''' 每级组件名后接 "@" 和上一级的文档名（去掉实例号 "-n"）。
    ''' </summary>
    Public Function DocNameString(ByVal path As String) As String
        Dim parts() As String = Split(path & "", "/")
        ' A path with no "/" is returned unchanged.
        If UBound(parts) < 1 Then Return path & ""
        Dim names As New List(Of String)
        Dim parent As String = parts(0)
        For i As Integer = 1 To UBound(parts)
            names.Add(parts(i) & "@" & parent)
            parent = parts(i)
            ' "-n" is stripped only when the text after the last "-" is numeric. "BRKT-2" becomes
            ' "BRKT", while "BRKT-X" is kept.
            If InStr(parent, "-") > 0 AndAlso IsNumeric(GetRightStr2(parent, "-", 0)) Then parent = GetLeftStr2(parent, "-", 0)
        Next
        Return Join(names.ToArray, "/")
    End Function

    ''' <summary>
    ''' 特征父项 (swFeat.GetParents()) 中草图的名称：类型名以 "ProfileFeature" 结尾者（草图、3D 草图）；没有时为空。
    ''' </summary>
    Public Function GetSketchName(ByVal parents As Object) As String
        GetSketchName = ""
        Try
            If parents Is Nothing Then Exit Function
            For Each feat As Object In parents
                ' The type name and Name are late-bound calls on each parent. The first sketch
                ' found is returned.
                If CStr(feat.GetTypeName2()).EndsWith("ProfileFeature") Then Return feat.Name
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: GetSketchName")
        End Try
    End Function

    ''' <summary>
    ''' 生成模型的预览图 png（白底，写有模型文件名）；模型文件不存在时返回 False。
    ''' </summary>
    Public Function GetPreviewPng(ByVal model As String, ByVal png As String) As Boolean
        GetPreviewPng = False
        Try
            ' With an empty or missing model the png file is not touched and False is returned.
            If model = "" OrElse Dir(model) = "" Then Exit Function
            ' FileMode.Create overwrites the png each time. This lets WriteExcel reuse one file
            ' for every row. At 300 by 150, the image matches WriteExcel's half-height pictures.
            Using bmp As New Bitmap(300, 150), g As Graphics = Graphics.FromImage(bmp), fs As New IO.FileStream(png, IO.FileMode.Create)
                g.Clear(Color.White)
                g.DrawString(GetRightStr2(model, "\", 0), SystemFonts.DefaultFont, Brushes.Black, 10, 65)
                bmp.Save(fs, Imaging.ImageFormat.Png)
            End Using
            GetPreviewPng = True
        Catch ex As Exception
            ' After an error the message is shown and the result stays False, so no picture is
            ' added.
            MsgBox(ex.Message & vbCrLf & "Err: GetPreviewPng")
        End Try
    End Function

    ''' <summary>
    ''' 把图片 pic 放到表 xlSheet 的单元格 cell(行, 列) 处，大小 size(宽, 高)；fitRow 为 True 时行高随图片高度。
    ''' </summary>
    Public Sub AddPicToExcel(ByVal xlApp As Object, ByVal xlSheet As Object, ByVal pic As String, ByVal size() As Single, ByVal cell() As Integer, ByVal fitRow As Boolean)
        Try
            Dim rng As Object = xlSheet.Cells(cell(0), cell(1))
            ' The row height is set in points before the picture is placed, so the row is as tall
            ' as the picture.
            If fitRow Then rng.RowHeight = size(1)
            ' LinkToFile False and SaveWithDocument True embed a copy. The same png can then be
            ' overwritten for the next row.
            xlSheet.Shapes.AddPicture(pic, False, True, rng.Left, rng.Top, size(0), size(1))
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "Err: AddPicToExcel")
        End Try
    End Sub

End Module

''' <summary>
''' 进度窗口 ProgressWin：Start 在单独线程中显示（标题为 text），Stop 关闭；没有窗口时 Stop 不做任何事。
''' </summary>
Public Class ThreadPBManger
    ''' <summary>
    ''' Both fields are shared, so only one progress window exists at a time.
    ''' </summary>
    Private Shared S_Win As ProgressWin
    Private Shared S_Thread As Threading.Thread

    Public Shared Sub Start(ByVal text As String)
        ' Any earlier window is closed first.
        [Stop]()
        Dim shown As New Threading.ManualResetEvent(False)
        S_Thread = New Threading.Thread(
            Sub()
                S_Win = New ProgressWin
                S_Win.Text = text
                AddHandler S_Win.Shown, Sub() shown.Set()
                ' The window runs its own message loop on this thread, so it stays responsive
                ' while the calling thread works.
                Application.Run(S_Win)
            End Sub)
        ' As a background STA thread, it cannot keep the process alive, and the form gets the
        ' apartment that WinForms requires.
        S_Thread.IsBackground = True
        S_Thread.SetApartmentState(Threading.ApartmentState.STA)
        S_Thread.Start()
        ' Start waits at most five seconds for Shown. After that it returns even if the window has
        ' not appeared.
        shown.WaitOne(5000)
    End Sub

    Public Shared Sub [Stop]()
        Try
            ' The form must be closed on its own thread, so Invoke is used. Closing it ends
            ' Application.Run and lets the thread finish.
            If S_Win IsNot Nothing AndAlso S_Win.IsHandleCreated Then S_Win.Invoke(Sub() S_Win.Close())
            If S_Thread IsNot Nothing Then S_Thread.Join(5000)
        Catch ex As Exception
        End Try
        ' Errors are ignored, and both fields are cleared in every case so the next Start begins
        ' fresh.
        S_Win = Nothing
        S_Thread = Nothing
    End Sub
End Class
