' These handlers bind the selected design control ACrol to picture files, photo paths and
' data-grid columns. Its Tag starts with a one-letter kind code followed by a three-digit column
' index. whodx reads the letter, dxindex reads the index, and intotag rebuilds a tag from an index
' and a kind. Kind C holds a loaded picture. Kind D holds a photo path built from a directory, a
' grid column and an extension. Kinds B, E and F are filled from a grid cell in row r. Other
' handlers manage the panel background, sum selected cells, show the print row count and route
' save, preview and exit.
Imports System.IO

Imports FlexCell
Imports System.Data.SqlClient



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when ACrol is a kind-C PictureBox, and stores the chosen file path in its
    ''' AccessibleDescription.
    ''' </summary>
    Private Sub Butp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butp.Click
        Dim cimage As PictureBox
        Dim ofg As New OpenFileDialog
        ofg.Filter = "图片文件 (*.jpg)|*.jpg|图片文件 (*.bmp)|*.bmp|所有文件 (*.*)|*.*"
        ofg.RestoreDirectory = True
        ofg.FileName = ""

        If ofg.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Labph.Text = ofg.FileName
            If Labph.Text = "" Then
                Exit Sub
            End If
            If Not System.IO.File.Exists(Labph.Text) Then
                Exit Sub
            End If
            If ACrol Is Nothing Then
                Exit Sub
            End If

            ' A Tag that is Nothing or empty gives "N" from whodx, so such controls are skipped.
            If whodx(ACrol.Tag) = "C" Then
                If TypeOf ACrol Is PictureBox Then
                    cimage = CType(ACrol, PictureBox)
                    Dim old As Image = cimage.Image
                    cimage.Image = Image.FromFile(Labph.Text)
                    ' The old image is disposed only after the new one is assigned, so the control
                    ' never shows a disposed image and the old file handle is released.
                    If Not old Is Nothing Then old.Dispose()
                    cimage.SizeMode = PictureBoxSizeMode.StretchImage
                    ACrol.AccessibleDescription = Labph.Text
                End If
            End If

        End If
    End Sub

    Private Sub Butpicdir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butpicdir.Click


        Dim fbdg As New FolderBrowserDialog
        ' The dialog result is not checked, but a cancelled new dialog leaves SelectedPath empty,
        ' so the text box keeps its value.
        fbdg.ShowDialog()
        If fbdg.SelectedPath <> "" Then
            Texphdir.Text = fbdg.SelectedPath
        End If

    End Sub
    ''' <summary>
    ''' Returns the first character of the tag, which is the kind code, or "N" when the tag is
    ''' empty.
    ''' </summary>
    Public Function whodx(ByVal s As String) As String
        Try
            If s <> "" Then
                Return s.Substring(0, 1)
            Else
                Return "N"
            End If
        Catch ex As Exception
            Return "N"
        End Try

    End Function
    ''' <summary>
    ''' 返回DX的Index
    ''' </summary>
    ''' <param name="s"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function dxindex(ByVal s As String) As Integer
        ' The index sits in characters 2 to 4, so "D012" gives Val("012") = 12, while a shorter
        ' tag such as "E5" gives 0.
        Try
            If s.Length < 4 Then
                Return 0
            End If
            Return Val(s.Substring(1, 3))
        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' 将index和对象类型D返回新的tag值
    ''' </summary>
    ''' <param name="s"></param>
    ''' <param name="d"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function intotag(ByVal s As Integer, ByVal d As String) As String
        ' Only the kind letter of d is kept, so intotag(7, "D012") gives "D007" and intotag(45,
        ' "B001") gives "B045"; an index outside 0 to 999 falls back to "001".
        Dim a, g As String
        a = whodx(d)
        g = "001"
        If s > -1 And s < 10 Then
            g = "00" & s
        End If
        If s > 9 And s < 100 Then
            g = "0" & s
        End If

        If s > 99 And s < 1000 Then
            g = s
        End If

        Return a + g
    End Function
    Private Sub Comcol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comcol.SelectedIndexChanged
        Dim intc As Integer
        If ACrol Is Nothing Then
            Exit Sub
        End If
        ' SelectedIndex is -1 when nothing is chosen, and this is clamped to column 0.
        intc = Comcol.SelectedIndex
        If intc < 0 Then
            intc = 0
        End If
        ' Only kind-D controls store the photo-name column in their tag.
        If whodx(ACrol.Tag) = "D" Then
            ACrol.Tag = intotag(intc, ACrol.Tag)
        End If
        Labphopht.Text = getphopht()
    End Sub
    ''' <summary>
    ''' Builds the photo path as directory + "\" + row-2 cell of the chosen column + extension. For
    ''' example, "D:\photos", a column whose row-2 cell is "1001", and ".jpg" give
    ''' "D:\photos\1001.jpg". When the directory or column is missing, it returns an error message
    ''' instead, and callers show it in Labphopht.
    ''' </summary>
    Public Function getphopht() As String
        Dim st, ad As String
        Dim ichar As Char
        Dim col As Integer
        st = Texphdir.Text

        col = Comcol.SelectedIndex
        If st = "" Then
            Return "照片文件设置错误！没有设置照片存入的目录。"
        End If
        ichar = st.LastOrDefault
        ' A separator is appended only when the directory does not already end with one.
        If ichar <> "\" Then
            ad = st + "\"

        Else
            ad = st
        End If

        If col < 0 Then
            Return "照片文件设置错误！没有设置照片文件名对应的列。"
        End If

        Return ad + Grid1.Cell(2, col).Text + Comkzm.Text
    End Function

    Private Sub Comkzm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comkzm.SelectedIndexChanged
        Labphopht.Text = getphopht()
        If ACrol Is Nothing Then
            Exit Sub
        End If
        If whodx(ACrol.Tag) = "D" Then
            ' A kind-D control keeps its extension in AccessibleName and its directory in
            ' AccessibleDescription (see Texphdir_TextChanged).
            ACrol.AccessibleName = Comkzm.Text
        End If
    End Sub

    Private Sub Texphdir_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Texphdir.TextChanged
        Labphopht.Text = getphopht()
        If ACrol Is Nothing Then
            Exit Sub
        End If
        If whodx(ACrol.Tag) = "D" Then
            ACrol.AccessibleDescription = Texphdir.Text
        End If
    End Sub
    ''' <summary>
    ''' The menu item text begins with a column number before a dot, so "3.Name" yields bs = "3". A
    ''' dot at position 0 is ignored. r is the data row used for filling, and it must lie inside the
    ''' grid.
    ''' </summary>
    Private Sub ConMen_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ConMen.ItemClicked

        Dim bs As String
        Dim inta As Integer
        Dim ctext As String = e.ClickedItem.Text
        Dim pic As PictureBox
        Dim pict As PictureBox

        inta = ctext.LastIndexOf(".")
        bs = ""
        Try
            If r > Grid1.Rows - 1 Then
                MsgBox("填充项设置错误！，请在软件左下角，点击[设置]进入设置选项卡，在填充对象显示 中设置一个小于数据表中总行数的值。")
                Exit Sub
            End If
            If inta > 0 Then
                bs = ctext.Substring(0, inta)
                If ACrol Is Nothing Then
                    MsgBox("没有选择对象，请选在对象右下角（鼠标为十字时）单击选择。")
                    Exit Sub
                End If
                If whodx(ACrol.Tag) = "B" Then
                    ACrol.Tag = intotag(Val(bs), ACrol.Tag)
                    If Val(bs) >= 0 Then
                        ACrol.Text = Grid1.Cell(r, Val(bs)).Text
                        ' Row 1 of the grid supplies the column title shown in Labcolname.
                        Labcolname.Text = Grid1.Cell(1, Val(bs)).Text

                    End If

                End If
                If whodx(ACrol.Tag) = "E" Then
                    ACrol.Tag = intotag(Val(bs), ACrol.Tag)
                    pict = CType(ACrol, PictureBox)
                    If Val(bs) >= 0 Then

                        ' Combsetdat is offset by one from the grid columns, so column 4 selects
                        ' entry 3 and column 0 gives -1, which clears the selection.
                        Combsetdat.SelectedIndex = Val(bs) - 1
                        ' getsm receives both the control's AccessibleDescription and the cell
                        ' text.
                        pict.Image = getsm(ACrol.AccessibleDescription, Grid1.Cell(r, Val(bs)).Text)
                    End If

                End If
                If whodx(ACrol.Tag) = "F" Then
                    ACrol.Tag = intotag(Val(bs), ACrol.Tag)
                    pic = CType(ACrol, PictureBox)
                    If Val(bs) >= 0 Then

                        pic.Image = getewm(Grid1.Cell(r, Val(bs)).Text)

                    End If

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Buyzbm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buyzbm.Click
        Dim path As String = Application.StartupPath
        ' A directory separator is appended only when StartupPath lacks one, so the help file path
        ' is always well formed.
        If path.Last <> IO.Path.DirectorySeparatorChar Then
            path = path + IO.Path.DirectorySeparatorChar
        End If
        Openfile(path + "xkdyhelp.chm")

    End Sub
    Private Sub Butrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butrec.Click

        Dim pemb As Panel
        Dim ofgsm As OpenFileDialog
        Dim phtp As String
        If TabControl2.SelectedIndex = 0 Then
            pemb = Panemb
        End If
        ' The button toggles. If a background exists, it is disposed and cleared, bjimgpt is
        ' emptied and Chemb2 is unchecked. Otherwise a file is chosen and loaded, and these are
        ' set to match.
        If Not pemb.BackgroundImage Is Nothing Then
            Butrec.Text = "背景"
            pemb.BackgroundImage.Dispose()
            pemb.BackgroundImage = Nothing
            Chemb2.Checked = False
            bjimgpt = ""
            Exit Sub
        End If
        ofgsm = New OpenFileDialog
        ofgsm.Filter = "图片文件 (*.jpg)|*.jpg|图片文件 (*.bmp)|*.bmp|所有文件 (*.*)|*.*"
        ofgsm.RestoreDirectory = True
        ofgsm.FileName = ""
        If ofgsm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            phtp = ofgsm.FileName
            If Not System.IO.File.Exists(phtp) Then

                Exit Sub
            End If
            pemb.BackgroundImage = Image.FromFile(phtp)
            pemb.BackgroundImageLayout = ImageLayout.Stretch
            ' bjimgpt holds the background path, and it is empty whenever no background is set.
            bjimgpt = phtp
            Chemb2.Checked = True
            Butrec.Text = "清除"
        End If
    End Sub

    Private Sub Grogj_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grogj.Enter

    End Sub

    Private Sub TButbrowe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButbrowe.Click
        printzs("v")

    End Sub
    Private Sub Grid1_MouseUp(ByVal Sender As Object, ByVal e As MouseEventArgs) Handles Grid1.MouseUp
        Dim sl As Single = 0

        ' Unless whole-table printing is checked, the selected rows become the print range; for
        ' example, rows 3 to 5 show "共[3]行".
        If Not Cheprall.Checked Then
            frtex.Text = CStr(Grid1.Selection.FirstRow)
            lrtex.Text = CStr(Grid1.Selection.LastRow)
            TSLabrow.Text = "共[" + CStr(Val(lrtex.Text) - Val(frtex.Text) + 1) + "]行"
        End If

        With Grid1.Selection


            ' Sums SingleValue over every selected cell, column by column, for the total label.
            For column As Integer = .FirstCol To .LastCol
                For row As Integer = .FirstRow To .LastRow
                    sl = sl + Grid1.Cell(row, column).SingleValue
                Next
            Next
        End With
        sylLabe.Text = "合计：" + CStr(sl)
    End Sub
    Public Sub getdycol()
        ' The count is last minus first plus one, so 2 and 10 give 9; Val turns non-numeric text
        ' into 0.
        TSLabrow.Text = "共[" + CStr(Val(lrtex.Text) - Val(frtex.Text) + 1) + "]行"

    End Sub
    Private Sub frtex_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles frtex.LostFocus
        getdycol()

    End Sub

    Private Sub lrtex_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles lrtex.LostFocus
        getdycol()
    End Sub



    ''' <summary>
    ''' Both save commands go through savemb, and they differ only in the mode letter passed.
    ''' </summary>
    Private Sub TButlsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButlsave.Click, savlcItem.Click
        savemb("o")

    End Sub

    Private Sub TButsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButsave.Click, SaveItem.Click
        savemb("s")
    End Sub

    Private Sub 退出XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出XToolStripMenuItem.Click
        ' More than one control in acpmb is treated as an open template, so the user must confirm
        ' before End stops the program at once.
        If acpmb.Controls.Count > 1 Then
            If MsgBox("如模板未保存，请保存后再关闭，是否关闭？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                End
            End If
        Else
            End
        End If

    End Sub
End Class
