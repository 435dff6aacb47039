Imports System.IO
Imports ExcelDataReader

Public Class Formexcel

    Private Sub Formexcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '显示当前的工作簿和工作表
        If File.Exists(fbt) Then
            Texfile.Text = fbt
            addsheet()
            ' This runs after addsheet, so the list is already filled when ybt is looked up in it.
            Comsheet.SelectedItem = ybt
        End If
    End Sub

    Private Sub Butll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butll.Click
        Dim od As New OpenFileDialog
        od.Filter = "Excel文件(*.xls;*.xlsx)|*.xls;*.xlsx"
        If od.ShowDialog() = DialogResult.OK Then
            Texfile.Text = od.FileName
            addsheet()
        End If
    End Sub

    '列出工作簿的工作表
    Private Sub addsheet()
        Comsheet.Items.Clear()
        Try
            ' FileShare.ReadWrite lets the workbook be read even while another program has it open
            ' for writing.
            Using fs As FileStream = File.Open(Texfile.Text, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using rd As IExcelDataReader = ExcelReaderFactory.CreateReader(fs)
                    ' The reader starts on the first sheet and NextResult moves to the next one,
                    ' so each sheet name is added once, in workbook order.
                    Do
                        Comsheet.Items.Add(rd.Name)
                    Loop While rd.NextResult()
                End Using
            End Using
            Comsheet.SelectedIndex = 0
        Catch ex As Exception
            ' On any failure, such as a missing file or a format the reader refuses, the list
            ' stays cleared or partly filled and the reader's message is shown.
            MsgBox("不能读取这个Excel文件：" & ex.Message)
        End Try
    End Sub

    Private Sub Butok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butok.Click
        If Texfile.Text = "" Or Comsheet.Text = "" Then
            MsgBox("请选择Excel文件和工作表！")
            Exit Sub
        End If
        ' The globals, the connection string and the saved settings change only once both a file
        ' and a sheet are chosen. Setting DialogResult closes the form when it is shown modally.
        fbt = Texfile.Text
        ybt = Comsheet.Text
        strConn = excelconn(fbt)
        My.Settings.fbt = fbt
        My.Settings.ybt = ybt
        My.Settings.Save()
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
