Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '读回上次选择的工作簿和工作表
    Private Sub readsz()
        ' The saved workbook is restored only while its file still exists; otherwise fbt, ybt and
        ' strConn keep their current values.
        If My.Settings.fbt <> "" AndAlso IO.File.Exists(My.Settings.fbt) Then
            fbt = My.Settings.fbt
            ybt = My.Settings.ybt
            strConn = excelconn(fbt)
        End If
    End Sub

    'Load 时调用，没有要做的事
    Private Sub ieuruew1()
    End Sub

    'Load 时调用，没有要做的事
    Private Sub duejjue()
    End Sub

    'Mono 在 Linux 上的 Process.Start(文件或网址) 不交给桌面的打开程序，由 xdg-open 打开
    Private Sub Openfile(ByVal file As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The path is wrapped in double quotes so a file name containing spaces reaches
            ' xdg-open as one argument.
            Process.Start("xdg-open", """" & file & """")
        Else
            Process.Start(file)
        End If
    End Sub
End Class
