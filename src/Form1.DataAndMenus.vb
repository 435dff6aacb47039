Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading.Thread
Imports System.Drawing.Printing
Imports System.Globalization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on the barcode-option handlers can attach to
    ''' these controls.
    ''' </summary>
    Private WithEvents txtTitle As TextBox
    Private WithEvents txtData As TextBox
    Private WithEvents Label23 As Label
    Private WithEvents Label24 As Label
#Region "Data"
    Private WithEvents comDataShow As ComboBox
    ''' <summary>
    ''' Asks before closing only when the design panel holds more than one control. Answering No
    ''' cancels the close.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If acpmb.Controls.Count > 1 Then
            If MsgBox("如模板未保存，请保存后再关闭，是否关闭？", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every setup step runs inside one Try, so an exception in any step shows its message and
        ' skips all the steps after it.
        Try
            ieuruew1()
            Panemb.Width = 827
            Panemb.Height = 1169
            ' acpmb now refers to the same panel as Panemb, so later code that works through acpmb
            ' acts on this panel.
            acpmb = Panemb
            loadpaper()
            setpaper()
            addfront()
            readsz()
            Comkzm.Items.Clear()
            Comkzm.Items.Add(".jpg")
            Comkzm.Items.Add(".bmp")
            Comkzm.Items.Add(".png")
            Comkzm.SelectedIndex = 0
            Gropic.Enabled = False
            Gropho.Enabled = False
            savlcItem.Image = TButlsave.Image
            sxset()
            Groymset.Enabled = False
            ' r takes its starting value from Numtcrow. The title, footer and barcode previews
            ' read r as the current grid row.
            r = Numtcrow.Value
            ' Title and footer editing start disabled and are turned on by the Chebt and Cheyj
            ' check boxes.
            btenben(False)
            yjenben(False)
            tooltf(False)
            Groymset.Enabled = False
            Combodq.Items.Clear()
            ' Combodq gets the same texts in the same order as DqButton's drop-down, so an index
            ' in one matches the item at that index in the other.
            For i = 0 To DqButton.DropDownItems.Count - 1
                Combodq.Items.Add(DqButton.DropDownItems(i).Text)
            Next
            ' Needs at least five drop-down items. With fewer this throws, and duejjue and addbt
            ' are then skipped.
            Combodq.SelectedIndex = 4
            duejjue()
            addbt()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one record from the grid. Each row from 2 on holds a field name in column 1 and its
    ''' value in column 2, and coltype(i - 1) gives that field's type.
    ''' </summary>
    Private Sub savedata()
        Dim fieldname As String = ""
        Dim labtext As String = ""
        Dim valuesValid As Boolean = True
        Dim i As Integer
        For i = 2 To Grid1.Rows - 1
            ' Text is quoted with embedded single quotes doubled, so O'Neil is appended as
            ' 'O''Neil',.
            If coltype(i - 1) = "String" Then
                labtext = labtext & "'" & Replace(Grid1.Cell(i, 2).Text, "'", "''") & "',"

            ElseIf coltype(i - 1) = "DateTime" Then
                ' Dates go inside # delimiters and numbers go in bare. A value that fails its
                ' check marks the whole save invalid, but the loop still runs to the end.
                If Not IsDateLiteral(Grid1.Cell(i, 2).Text) Then
                    valuesValid = False
                End If
                labtext = labtext & "#" & Grid1.Cell(i, 2).Text & "#,"
            ElseIf coltype(i - 1) = "Double" Then
                If Not IsNumberLiteral(Grid1.Cell(i, 2).Text) Then
                    valuesValid = False
                End If
                labtext = labtext & Grid1.Cell(i, 2).Text & ","
            End If
            ' An empty cell only warns and does not stop the save.
            If Grid1.Cell(i, 2).Text = "" Then
                MsgBox(Grid1.Cell(i, 1).Text & "没有输入，请输入！")
            End If
            fieldname = fieldname & Grid1.Cell(i, 1).Text & ","

        Next
        ' Nothing is written when any date or number failed its check.
        If Not valuesValid Then
            MsgBox("保存失败！")
            Exit Sub
        End If
        ' The loop leaves both lists ending in a comma, for example Name,Age, and 'O''Neil',30,.
        ' delast is applied to each before the lists are wrapped in parentheses.
        fieldname = "(" & delast(fieldname, ",") & ")"
        labtext = " VALUES (" & delast(labtext, ",") & ")"
        Dim sqlstr As String = "INSERT INTO " & actable & fieldname & labtext
        ' ExecuteNonQuery returns -1 on any failure. The shared connection is then closed with
        ' disp whether or not the insert succeeded.
        If ClassDB.ExecuteNonQuery(sqlstr) < 0 Then
            MsgBox("保存失败！")
        End If
        ClassDB.disp()

    End Sub
    ''' <summary>
    ''' Same checks as savedata, but it writes [field]=value pairs into an UPDATE of the row whose
    ''' ID is id. The brackets let a field name contain spaces.
    ''' </summary>
    Private Sub editdata(ByVal id As Integer)
        Dim fieldname As String = ""
        Dim labtext As String = ""
        Dim valuesValid As Boolean = True
        Dim i As Integer
        For i = 2 To Grid1.Rows - 1
            If coltype(i - 1) = "String" Then
                labtext = labtext & "[" & Grid1.Cell(i, 1).Text & "]='" & Replace(Grid1.Cell(i, 2).Text, "'", "''") & "',"
            ElseIf coltype(i - 1) = "DateTime" Then
                If Not IsDateLiteral(Grid1.Cell(i, 2).Text) Then
                    valuesValid = False
                End If
                labtext = labtext & "[" & Grid1.Cell(i, 1).Text & "]=#" & Grid1.Cell(i, 2).Text & "#,"
            ElseIf coltype(i - 1) = "Double" Then
                If Not IsNumberLiteral(Grid1.Cell(i, 2).Text) Then
                    valuesValid = False
                End If
                labtext = labtext & "[" & Grid1.Cell(i, 1).Text & "]=" & Grid1.Cell(i, 2).Text & ","
            End If
            If Grid1.Cell(i, 2).Text = "" Then
                MsgBox(Grid1.Cell(i, 1).Text & "没有输入，请输入！")
            End If
        Next
        If Not valuesValid Then
            MsgBox("保存失败！")
            Exit Sub
        End If
        labtext = delast(labtext, ",")
        Dim sqlstr As String = "UPDATE " & actable & " SET " & labtext & " where ID=" & id
        If ClassDB.ExecuteNonQuery(sqlstr) < 0 Then
            MsgBox("保存失败！")
        End If
        ClassDB.disp()
    End Sub
    ''' <summary>
    ''' Deletes the active grid row after confirmation, taking its ID from column 1 of that row.
    ''' </summary>
    Private Sub deldata()
        Dim id As Integer = Grid1.Cell(Grid1.ActiveCell.Row, 1).Text
        Dim rows As Integer = Grid1.ActiveCell.Row
        ' Only a negative ID is treated as no selection.
        If id < 0 Then
            MsgBox("请先在右表中选择行再编辑！")
            Exit Sub
        End If
        Dim z As String = "确定要删除吗："
        Dim i As Integer
        ' The confirmation lists the row's values from column 2 to Cols - 2, each followed by a
        ' slash.
        For i = 2 To Grid1.Cols - 2
            z = z & Grid1.Cell(rows, i).Text & "/"
        Next i
        If MsgBox(z, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim sqlstr As String = "DELETE FROM " & actable & " where ID=" & id
            If ClassDB.ExecuteNonQuery(sqlstr) < 0 Then
                MsgBox("删除失败！")
            End If
            ClassDB.disp()

        End If

    End Sub


    Private Sub Butdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        deldata()
    End Sub
    ''' <summary>
    ''' Uses the invariant culture, so 3.5 and 1e3 pass while 3,5 fails, keeping the text usable as
    ''' a bare number in the SQL.
    ''' </summary>
    Private Function IsNumberLiteral(ByVal text As String) As Boolean
        Dim value As Double
        Return Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, value)
    End Function
    ''' <summary>
    ''' Rejects text containing # so it cannot end the #...# literal early. Parsing uses the current
    ''' culture.
    ''' </summary>
    Private Function IsDateLiteral(ByVal text As String) As Boolean
        Dim value As DateTime
        Return text.IndexOf("#"c) < 0 AndAlso DateTime.TryParse(text, value)
    End Function
#End Region
    ''' <summary>
    ''' Fills Comgx1 with the six comparison operators that Butsx places between the column name and
    ''' the value.
    ''' </summary>
    Private Sub sxset()
        Dim sz() As String = {">", "<", "=", ">=", "<=", "<>"}
        Dim i As Integer
        Comgx1.Items.Clear()
        For i = 0 To sz.GetUpperBound(0)
            Comgx1.Items.Add(sz(i))
        Next

    End Sub
    ''' <summary>
    ''' Offers each distinct value of the chosen column. It skips row 0 of extable, which Butsx
    ''' copies back on top of filtered results.
    ''' </summary>
    Private Sub Comxm1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comxm1.SelectedIndexChanged
        Try
            If Comxm1.Text <> "" Then
                Comvu1.Items.Clear()
                Dim n As Integer = extable.Rows.Count
                Dim zf As String = ""
                Dim i As Integer
                For i = 1 To n - 1
                    zf = extable.Rows(i).Item(Comxm1.SelectedIndex)
                    ' The Contains check keeps duplicate values out of the list.
                    If Not Comvu1.Items.Contains(zf) Then
                        Comvu1.Items.Add(zf)
                    End If
                Next i

            End If
        Catch er As System.Exception
        End Try
    End Sub
    Private Sub Butsx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butsx.Click
        Try
            Dim wss As String = ""
            If Comxm1.Text = "" Or Comgx1.Text = "" Or Comvu1.Text = "" Then
                MsgBox("筛选条件没有设置完整！")
                Exit Sub
            Else
                wss = extable.Columns(Comxm1.SelectedIndex).ColumnName
            End If
            ' For example, column Age, operator >= and value 30 give Age>='30'. The value is
            ' always quoted, with embedded single quotes doubled.
            Dim sxstring As String = wss & Comgx1.Text & "'" & Replace(Comvu1.Text, "'", "''") & "'"
            Dim sxadd As DataTable = SxGetExcelToDataTableBySheet(fbt, ybt, sxstring)
            Dim Rownewadd As DataRow = sxadd.NewRow
            Dim gj As Integer
            For gj = 0 To extable.Columns.Count - 1
                ' Copies extable's row 0 into a new first row, so the filtered grid starts with
                ' the same leading row as the full table.
                Rownewadd(gj) = extable.Rows(0).Item(gj)
            Next
            sxadd.Rows.InsertAt(Rownewadd, 0)
            Grid1.SetDataBinding(sxadd)
            ' The count leaves out that inserted row, so five rows in sxadd show 共[4] 人.
            Grosx.Text = "筛选结果 共[" & sxadd.Rows.Count - 1 & "] 人"
        Catch er As System.Exception
            MsgBox(er.Message)
        End Try
    End Sub
    Private Sub Butall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butall.Click
        Try
            ' Rebinding to extable undoes any filter or grouping.
            Grid1.SetDataBinding(extable)
            Grosx.Text = "筛选"
        Catch er As System.Exception
        End Try

    End Sub
    Private Sub Buttj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttj.Click
        If Comtj.Text = "" Then
            MsgBox("请先设置统计分组，再统计！")
            Exit Sub
        Else
            Try
                ' Groups by the column at Comtj's index. Failures are ignored and the grid keeps
                ' its previous binding.
                Dim lie As String = extable.Columns(Comtj.SelectedIndex).ColumnName
                Dim sxadd As DataTable = TjGetExcelToDataTableBySheet(fbt, ybt, lie)
                Grid1.SetDataBinding(sxadd)
            Catch er As System.Exception
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Sets column 1 to width ws and centres every column from 1 on. Column 0 keeps its alignment.
    ''' </summary>
    Private Sub fatgrid(ByVal ws As Integer)
        Dim i As Integer
        With Grid1
            .Column(1).Width = ws
            For i = 1 To .Cols - 1
                .Column(i).Alignment = FlexCell.AlignmentEnum.CenterCenter
            Next
        End With

    End Sub
    Private Sub CtMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtMenuItem.Click
        Grid1.Selection.CopyData()
    End Sub
    Private Sub PrMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrMenuItem.Click
        Try

            ' On the first tab this menu item does nothing. On the others it prints the grid.
            If TabControl1.SelectedIndex = 0 Then
                Exit Sub
            Else
                Grid1.Print()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub PrvMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrvMenuItem.Click
        Try
            ' The first tab previews through printzs, and the others use the grid's own preview.
            If TabControl1.SelectedIndex = 0 Then
                printzs("v")
            Else
                Grid1.PrintPreview()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub StMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StMenuItem1.Click
        Try
            ' The first tab opens the program's paper setup, and the others open the grid's page
            ' setup dialog.
            If TabControl1.SelectedIndex = 0 Then
                setpaper1()
            Else
                Grid1.ShowPageSetupDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub TtMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TtMenuItem.Click
        Grid1.Selection.CutData()
    End Sub
    Private Sub PtMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PtMenuItem.Click
        Grid1.Selection.PasteData()
    End Sub
    Private Sub TositeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TositeMenu.Click
        Openfile("http://www.cardmaker-site.example")
    End Sub
    Private Sub ZcMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZcMenu.Click
        ZhuceForm1.ShowDialog()

    End Sub
    Private Sub HelpMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenu.Click
        ' Any failure to open the help file is ignored.
        Try
            Dim zf As String = Application.StartupPath()
            ' Appends a directory separator only when the startup path lacks one, so the file name
            ' joins correctly.
            If zf.Last <> IO.Path.DirectorySeparatorChar Then
                zf = zf & IO.Path.DirectorySeparatorChar
            End If
            zf = zf & "xkdyhelp.chm"
            Openfile(zf)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ATMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ATMenu.Click
        Aboutform.ShowDialog()

    End Sub
    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Fd.ShowDialog()

    End Sub
    ''' <summary>
    ''' Copies the database to mybmdb.MDB in a folder the user picks, then drops the setable and
    ''' bmtb tables from the copy only.
    ''' </summary>
    Private Sub dbcopy()

        Dim mdbnamelast As String = ""
        Dim sqlstrupdata As String = ""
        Dim oCmdupdata As OleDbCommand = Nothing
        Dim oConnupdata As OleDbConnection = Nothing

        Dim mdbname As String = Application.StartupPath()
        If mdbname.Last <> "\" Then
            mdbname = mdbname & "\"
        End If
        mdbname = mdbname & "bmzxdb.MDB"
        ' Cancelling the folder dialog leaves without copying.
        If dailog.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' If no folder is returned, mdbnamelast stays empty, so File.Copy throws and the Catch
        ' reports it.
        If dailog.SelectedPath <> "" Then
            mdbnamelast = dailog.SelectedPath
            If mdbnamelast.Last <> "\" Then
                mdbnamelast = mdbnamelast & "\"
            End If
            mdbnamelast = mdbnamelast & "mybmdb.MDB"
        End If
        Try
            ' File.Copy does not overwrite, so an existing mybmdb.MDB in that folder raises an
            ' error and no table is dropped.
            File.Copy(mdbname, mdbnamelast)
            Dim szConnect As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mdbnamelast
            oConnupdata = New OleDbConnection(szConnect)
            oConnupdata.Open()
            ' Each Drop runs on the copy's own connection, not the shared ClassDB one, so the
            ' source database keeps both tables.
            sqlstrupdata = "Drop table setable"
            oCmdupdata = New OleDbCommand(sqlstrupdata, oConnupdata)
            oCmdupdata.ExecuteNonQuery()
            sqlstrupdata = "Drop table bmtb"
            oCmdupdata = New OleDbCommand(sqlstrupdata, oConnupdata)
            oCmdupdata.ExecuteNonQuery()
            oConnupdata.Close()
            oCmdupdata.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Closes the connection and disposes the command even when the copy or a drop failed.
            If Not oConnupdata Is Nothing Then
                If oConnupdata.State = ConnectionState.Open Then
                    oConnupdata.Close()
                End If
            End If
            If Not oCmdupdata Is Nothing Then
                oCmdupdata.Dispose()
            End If
        End Try
    End Sub
End Class
