Imports System.IO
Imports ExcelDataReader

Module Module2
    Public fbt As String = ""        'Excel工作簿路径
    Public ybt As String = ""        '工作表名
    Public strConn As String = ""    '工作簿的连接串
    Public extable As DataTable      '显示的数据表
    Public sxtable As DataTable
    Public opexce As Boolean = False '数据表已打开
    Public sfdy As Boolean = False   '已打印
    Public hcf As String = vbCrLf    '换行
    Public actable As String = ""    '数据库表名

    '工作簿的连接串
    Public Function excelconn(ByVal file As String) As String
        ' The path is joined into the string as it is. HDR=No makes the first row data instead of
        ' column names, and IMEX=1 has the provider read mixed columns as text.
        Return "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & file & ";Extended Properties='Excel 12.0;HDR=No;IMEX=1'"
    End Function

    '读出整张工作表，第一行（标题）也是表的第一行，空行不要
    Public Function GetExcelToDataTableBySheet(ByVal file As String, ByVal sheet As String) As DataTable
        ' The table takes the sheet's name, and every column is a String named Column0, Column1
        ' and so on.
        Dim dt As New DataTable(sheet)
        Using fs As FileStream = IO.File.Open(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Using rd As IExcelDataReader = ExcelReaderFactory.CreateReader(fs)
                Do
                    ' Only the first sheet whose name matches exactly is read. With no match, the
                    ' table comes back with no columns and no rows.
                    If rd.Name = sheet Then
                        ' Columns are added until there are FieldCount of them. For example, a
                        ' FieldCount of 3 gives Column0, Column1 and Column2.
                        Do While dt.Columns.Count < rd.FieldCount
                            dt.Columns.Add("Column" & dt.Columns.Count, GetType(String))
                        Loop
                        Do While rd.Read()
                            Dim row As DataRow = dt.NewRow()
                            Dim kong As Boolean = True
                            For i As Integer = 0 To rd.FieldCount - 1
                                ' Convert.ToString turns a null cell into "", so a row is left out
                                ' only when every one of its cells converts to "".
                                row(i) = Convert.ToString(rd.GetValue(i))
                                If row(i) <> "" Then kong = False
                            Next
                            If Not kong Then dt.Rows.Add(row)
                        Loop
                        ' Leaving here, before NextResult, means later sheets are never visited.
                        Exit Do
                    End If
                Loop While rd.NextResult()
            End Using
        End Using
        Return dt
    End Function

    '筛选：符合条件的行，不含标题行
    Public Function SxGetExcelToDataTableBySheet(ByVal file As String, ByVal sheet As String, ByVal tj As String) As DataTable
        Dim dt As DataTable = GetExcelToDataTableBySheet(file, sheet)
        ' Row 0 is the sheet's title row, kept as data by GetExcelToDataTableBySheet, so it is
        ' dropped before filtering. tj is a DataView RowFilter expression over the names Column0,
        ' Column1 and so on.
        If dt.Rows.Count > 0 Then dt.Rows.RemoveAt(0)
        Dim dv As New DataView(dt)
        dv.RowFilter = tj
        ' ToTable copies only the rows that pass the filter into a new table with the same
        ' columns.
        Return dv.ToTable()
    End Function

    '统计：该列每个值的行数，第一行是标题
    Public Function TjGetExcelToDataTableBySheet(ByVal file As String, ByVal sheet As String, ByVal lie As String) As DataTable
        Dim dt As DataTable = GetExcelToDataTableBySheet(file, sheet)
        Dim tj As New DataTable(sheet)
        tj.Columns.Add("Column0", GetType(String))
        tj.Columns.Add("Column1", GetType(String))
        ' An empty sheet gives just the two columns and no rows, not even the title row.
        If dt.Rows.Count = 0 Then Return tj
        ' lie is a column name such as "Column2". That column's value in the title row heads the
        ' count column.
        tj.Rows.Add(dt.Rows(0)(lie), "人数")
        Dim js As New Dictionary(Of String, Integer)
        ' Counting starts at row 1, so the title is not counted. For example, values A, B, A below
        ' the title give the rows (A, 2) and (B, 1).
        For i As Integer = 1 To dt.Rows.Count - 1
            Dim v As String = dt.Rows(i)(lie)
            If js.ContainsKey(v) Then
                js(v) += 1
            Else
                js.Add(v, 1)
            End If
        Next
        For Each k As String In js.Keys
            tj.Rows.Add(k, js(k).ToString())
        Next
        Return tj
    End Function

    '数据表第i列的类型名
    Public Function coltype(ByVal i As Integer) As String
        ' This reads the shared extable, so that table must be set before the call, and i must be
        ' a valid column index.
        Return extable.Columns(i).DataType.Name
    End Function

    '去掉末尾的分隔符
    Public Function delast(ByVal text As String, ByVal fg As String) As String
        ' Only one trailing copy of fg is removed. For example, delast("a,b,,", ",") gives "a,b,".
        If text.EndsWith(fg) Then Return text.Substring(0, text.Length - fg.Length)
        Return text
    End Function
End Module
