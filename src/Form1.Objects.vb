' Manages the layout editor's selected object: mouse handlers let an object be picked and dragged,
' and picking one copies its position, size, font and type-specific settings into the side panels.
' The picked control is held in ACrol, which downbut sets, and the nudge, resize, font, cut and
' typed position or size routines all act on it, so a selection must come first. Distances pass
' between display units and the millimetre text boxes through xstommX/Y and mmtoxsX/Y. Loading a
' sheet binds it to Grid1 and rebuilds the column pickers from the grid's first row. The
' object-insert buttons arm drawing by setting cour and dxlx.
Imports System
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports System.CodeDom.Compiler
Imports System.Management
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports FlexCell



Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drag handler: only the bottom-right grip area of a control starts a move, meaning the right
    ''' fifth of its width and the lower half of its height. For example, a 100x40 control drags
    ''' only when X &gt; 80 and Y &gt; 20; elsewhere the cursor reverts to default.
    ''' </summary>
    Sub movebut(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim cpos As Point
        Dim xupos As Point
        If e.X > sender.Width * 0.8 And e.Y > sender.Height * 0.5 Then
            sender.Cursor = Cursors.SizeAll
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The offset from the press point, which downbut stores in lx/ly, is added here,
                ' so the control follows the pointer instead of jumping to put its corner under
                ' it.
                sender.Left = sender.Left + (e.X - lx)
                sender.Top = sender.Top + (e.Y - ly)
                ' The guide lines Law and Lah track the control's left and top edges, shifted by
                ' the ruler sizes.
                cpos = New Point(sender.Left + picRulerH.Width, 0)
                xupos = New Point(0, sender.Top + picRulerW.Height)
                Law.Location = cpos
                Lah.Location = xupos
                Texleft.Text = xstommX(sender.Left)
                Textop.Text = xstommY(sender.Top)

                ' On the first page of TabControl2 the selection marker is hidden and move
                ' handling ends here.
                If TabControl2.SelectedIndex = 0 Then
                    Rec1.Left = 0
                    Rec1.Visible = False
                    Exit Sub
                End If
            End If
        Else
            sender.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Selection handler: records the press point for movebut, makes sender the active object
    ''' ACrol, and copies its geometry, font and stored settings into the editing panels.
    ''' </summary>
    Sub downbut(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Try
            lx = e.X
            ly = e.Y
            ACrol = sender

            If e.Button = Windows.Forms.MouseButtons.Left Then

                ' Rec1 becomes a 6x6 marker just above the object's top-left corner, shown only on
                ' a left-button press.
                Rec1.Width = 6
                Rec1.Height = 6
                Rec1.Left = ACrol.Left
                Rec1.Top = ACrol.Top - Rec1.Height
                Rec1.Visible = True

            End If
            Texleft.Text = xstommX(ACrol.Left)
            Textop.Text = xstommY(ACrol.Top)
            STexw.Text = xstommX(ACrol.Width)
            STexh.Text = xstommX(ACrol.Height)
            Slfsize.Text = ACrol.Font.Size
            Slfsay.Text = ACrol.Font.Name
            ' The position at the moment of selection is kept in acdxscx/acdxscy, apart from
            ' ACrol.Left/Top, which change while dragging.
            acdxscx = ACrol.Left
            acdxscy = ACrol.Top
            TButcolor.ForeColor = ACrol.ForeColor
            ' whodx maps the Tag to a type letter, and each letter enables its own group and
            ' selects its own TabControl4 page: C→2, D→1, B→0, E→3, F→4. A keeps the current page.
            Dim dxlxs As String = whodx(ACrol.Tag)
            ' Both groups and the alignment and underline toggles are cleared first, so only the
            ' branch that matches the type turns its own controls back on.
            Gropic.Enabled = False
            Gropho.Enabled = False
            TButLdq.Checked = False
            TButCdq.Checked = False
            TButRdq.Checked = False
            TButuline.Checked = False
            If dxlxs = "C" Then
                Gropic.Enabled = True
                Labph.Text = ACrol.AccessibleDescription

                Labdxxx.Text = "图片 " & ACrol.Tag

                TabControl4.SelectedIndex = 2
            ElseIf dxlxs = "D" Then   '选择照片对象
                Gropho.Enabled = True
                Labdxxx.Text = "照片 " & ACrol.Tag
                Texphdir.Text = ACrol.AccessibleDescription

                Comkzm.Text = ACrol.AccessibleName

                If ACrol.Tag <> "" Then

                    ' The index from dxindex lines up with Comcol because the sheet loader puts an
                    ' empty item at index 0 and then column n of Grid1 at index n.
                    If dxindex(ACrol.Tag) > (-1) And dxindex(ACrol.Tag) < Comcol.Items.Count Then
                        Comcol.SelectedIndex = dxindex(ACrol.Tag)
                    End If

                End If
                TabControl4.SelectedIndex = 1
            ElseIf dxlxs = "B" Then

                Labdxxx.Text = "填充文本 " & ACrol.Tag

                ' AccessibleDescription holds the text settings as fields split by splitgs. Field
                ' 0 goes to diszjj1, fields 1 and 2 are "T" flags for underline and bkButton, and
                ' field 3 picks the DqButton image.
                Dim psz() As String = splitgs(ACrol.AccessibleDescription)
                If psz.GetLength(0) > 0 Then
                    diszjj1(psz(0))
                End If

                If psz.GetLength(0) > 1 Then
                    If psz(1) = "T" Then
                        TButuline.Checked = True
                    Else
                        TButuline.Checked = False
                    End If
                End If

                If psz.GetLength(0) > 2 Then
                    If psz(2) = "T" Then
                        bkButton.Checked = True
                    Else
                        bkButton.Checked = False
                    End If
                End If

                If psz.GetLength(0) > 3 Then
                    ' Val turns a non-numeric field into 0, and anything outside 0 to 8 also falls
                    ' back to 0, which keeps the drop-down index in range.
                    Dim ind As Integer = Val(psz(3))
                    If ind > 8 Or ind < 0 Then
                        ind = 0
                    End If
                    DqButton.Image = DqButton.DropDownItems(ind).Image
                End If


                TabControl4.SelectedIndex = 0
                ' Here the dxindex result serves as a Grid1 column, whose row 1 holds the column
                ' header.
                Labcolname.Text = Grid1.Cell(1, dxindex(ACrol.Tag)).Text

            ElseIf dxlxs = "A" Then        '固定文本
                Labdxxx.Text = "固定文本 " & ACrol.Tag
                ' Fixed text reads the same four-field layout as fill text, but no column header
                ' is shown and TabControl4's page is left unchanged.
                Dim psz() As String = splitgs(ACrol.AccessibleDescription)
                If psz.GetLength(0) > 0 Then
                    diszjj1(psz(0))
                End If

                If psz.GetLength(0) > 1 Then
                    If psz(1) = "T" Then
                        TButuline.Checked = True
                    Else
                        TButuline.Checked = False
                    End If
                End If

                If psz.GetLength(0) > 2 Then
                    If psz(2) = "T" Then
                        bkButton.Checked = True
                    Else
                        bkButton.Checked = False
                    End If
                End If

                If psz.GetLength(0) > 3 Then
                    Dim ind As Integer = Val(psz(3))
                    If ind > 8 Or ind < 0 Then
                        ind = 0
                    End If
                    DqButton.Image = DqButton.DropDownItems(ind).Image
                End If


            ElseIf dxlxs = "E" Then     '条形码
                Labdxxx.Text = "条形码 " & ACrol.Tag
                TabControl4.SelectedIndex = 3
                ' donclik is True only while addtsm and the column picker are being set from the
                ' object, and it is cleared at the end.
                donclik = True
                addtsm(ACrol.AccessibleDescription)

                If ACrol.Tag <> "" Then
                    ' Combsetdat has no blank first item, so it runs one behind Comcol. A dxindex
                    ' of 3 gives Combsetdat index 2, which holds the same Grid1 column 3 header; a
                    ' result below 0 is held at 0.
                    Dim ind As Integer = dxindex(ACrol.Tag) - 1

                    If ind < 0 Then
                        ind = 0
                    End If

                    ' Comcol.Items.Count - 1 equals the number of Combsetdat items, so this bound
                    ' keeps ind inside that list.
                    If ind >= 0 And ind < Comcol.Items.Count - 1 Then
                        Combsetdat.SelectedIndex = ind
                    End If
                End If

                TabControl4.SelectedIndex = 3
                donclik = False
            ElseIf dxlxs = "F" Then  '二维码
                Labdxxx.Text = "二维码 " & ACrol.Tag
                TabControl4.SelectedIndex = 4
                Label20.Text = Grid1.Cell(1, dxindex(ACrol.Tag)).Text
            Else
                Labdxxx.Text = "对象错误！"
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only an exact uppercase "T" counts as True; "t", an empty string and anything else give
    ''' False.
    ''' </summary>
    Function tftobe(ByVal tf As String) As Boolean
        If tf = "T" Then
            tftobe = True
        Else
            tftobe = False
        End If

    End Function
    Sub norecbut(ByVal sender As Object, ByVal e As System.EventArgs)
        Rec1.Visible = False
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Rec1.Left = 300
        Rec1.Top = 300
    End Sub

    Private Sub Textop_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Textop.Leave
        topleft()
    End Sub

    Private Sub Texleft_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Texleft.Leave
        topleft()
    End Sub

    ''' <summary>
    ''' Converts a display distance to the millimetre figure shown in the text boxes by scaling with
    ''' pw/w and truncating. With w = 400 and pw = 85, an input of 100 gives Int(21.25) = 21.
    ''' </summary>
    Private Function xstommX(ByVal x As Single)

        xstommX = Int(x / w * pw)

    End Function

    Private Function xstommY(ByVal y As Single)

        xstommY = Int(y / w * pw)
    End Function
    ''' <summary>
    ''' Inverse of xstommX: it scales by w/pw and truncates, so a round trip can lose a unit. With
    ''' the numbers above, 21 mm gives Int(98.8) = 98, not 100.
    ''' </summary>
    Private Function mmtoxsX(ByVal mmx As Single)

        mmtoxsX = Int(mmx * w / pw)

    End Function
    Private Function mmtoxsY(ByVal mmy As Single)

        mmtoxsY = Int(mmy * w / pw)
    End Function

    Private Sub Rec1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rec1.Click
        Rec1.Left = 0
        Rec1.Visible = False
    End Sub


    Private Sub Rec1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Rec1.MouseMove

    End Sub
    ''' <summary>
    ''' Applies the typed millimetre position to ACrol. Val reads "12abc" as 12, and zero, negative
    ''' or non-numeric input is ignored.
    ''' </summary>
    Private Sub topleft()
        Dim mx As Integer, my As Integer

        mx = Val(Texleft.Text)
        my = Val(Textop.Text)
        If mx <= 0 Then
            Exit Sub
        ElseIf my <= 0 Then
            Exit Sub
        End If
        ' A position is applied only to a selected object, and only when it is less than the card
        ' size in millimetres (pw, ph).
        If mx < pw And my < ph And Not ACrol Is Nothing Then

            ACrol.Left = mmtoxsX(mx)
            ACrol.Top = mmtoxsY(my)
        End If

    End Sub
    '控件向左移动
    Private Sub toleft(ByVal x As Single)
        ' Moves ACrol sideways by x millimetres, converted to display units. The move is kept only
        ' while the new left stays above 0 and the right edge stays below w; otherwise the object
        ' stays put and the boxes only refresh.
        Try

            Dim tox As Integer = ACrol.Left + mmtoxsX(x)
            If tox < 0 Then
                Exit Sub
            End If
            If (tox + ACrol.Width < w And tox > 0) Then
                ACrol.Left = tox
            End If
            Texleft.Text = xstommX(ACrol.Left)
            Textop.Text = xstommX(ACrol.Top)

        Catch ex As Exception

        End Try
    End Sub
    '控件向上移动
    Private Sub totop(ByVal y As Single)
        ' Moves ACrol vertically by y millimetres, where a negative y moves it up. The move is
        ' kept only while the new top stays above 0 and the bottom stays below h.
        Try

            Dim tox As Integer = ACrol.Top + mmtoxsX(y)

            If tox < 0 Then
                Exit Sub
            End If
            If (tox + ACrol.Height < h And tox > 0) Then
                ACrol.Top = tox
            End If
            Texleft.Text = xstommX(ACrol.Left)
            Textop.Text = xstommX(ACrol.Top)
        Catch ex As Exception

        End Try
    End Sub
    '控件向宽度
    Private Sub towidth(ByVal x As Single)
        ' Changes ACrol's width by x millimetres, refusing a result of 5 display units or less and
        ' any width that would carry the right edge to w or past it.
        Try

            Dim tox As Integer = ACrol.Width + mmtoxsX(x)
            If tox < 0 Then
                Exit Sub
            End If
            If (ACrol.Left + tox < w And tox > 5) Then
                ACrol.Width = tox
            End If
            STexw.Text = xstommX(ACrol.Width)
            STexh.Text = xstommX(ACrol.Height)
        Catch ex As Exception

        End Try
    End Sub
    '控件向高度
    Private Sub toheight(ByVal y As Single)
        ' Height follows the same rule: it must stay above 5 and the bottom edge must stay below
        ' h.
        Try

            Dim tox As Integer = ACrol.Height + mmtoxsX(y)
            If tox < 0 Then
                Exit Sub
            End If
            If (ACrol.Top + tox < h And tox > 5) Then
                ACrol.Height = tox
            End If
            STexw.Text = xstommX(ACrol.Width)
            STexh.Text = xstommX(ACrol.Height)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Applies the typed millimetre width and height together; a zero, negative or non-numeric
    ''' entry in either box cancels both.
    ''' </summary>
    Private Sub acsize()
        Dim sx As Integer, sy As Integer
        sy = Val(STexh.Text)
        sx = Val(STexw.Text)
        If sy <= 0 Then
            Exit Sub
        ElseIf sx <= 0 Then
            Exit Sub
        End If
        ' A size is applied only to a selected object, and only when it is positive and smaller
        ' than the card in millimetres.
        If sx < pw And sy < ph And Not ACrol Is Nothing Then

            ACrol.Width = mmtoxsX(sx)
            ACrol.Height = mmtoxsY(sy)
        End If

    End Sub


    Private Sub STexh_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles STexh.Leave
        acsize()
    End Sub

    Private Sub STexw_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles STexw.Leave
        acsize()
    End Sub
    Private Sub addfront()
    End Sub
    Private Sub TButzt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ft As New Font("mvboil", 6, FontStyle.Bold)

    End Sub
    Private Sub setfont()
        Dim ft As New Font("mvboil", 6, FontStyle.Bold)
        ACrol.Font = ft
    End Sub
    Private Sub TButcolor_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim colo As New ColorDialog
        colo.AllowFullOpen = True
        colo.ShowDialog()

    End Sub


    ''' <summary>
    ''' 字体
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Slfont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Slfont.Click

        ' Seeding Font and Color from ACrol opens the dialog on the object's current look. What
        ' the dialog returns is applied to the object and echoed to the bold, italic and underline
        ' toggles and to the size and name fields.
        Dim objFont As FontDialog
        Try
            If ACrol Is Nothing Then
                MsgBox("请先选择一个对象，再设置")
                Exit Sub
            End If
            objFont = New FontDialog()
            objFont.ShowColor = True

            objFont.Font = ACrol.Font
            objFont.Color = ACrol.ForeColor

            objFont.ShowDialog()
            ACrol.Font = objFont.Font
            ACrol.ForeColor = objFont.Color
            TButcolor.ForeColor = objFont.Color
            TButB.CheckState = If(objFont.Font.Bold, CheckState.Checked, CheckState.Unchecked)
            TButI.CheckState = If(objFont.Font.Italic, CheckState.Checked, CheckState.Unchecked)
            TButuline.CheckState = If(objFont.Font.Underline, CheckState.Checked, CheckState.Unchecked)
            Slfsize.Text = objFont.Font.Size
            Slfsay.Text = objFont.Font.Name
            Slfsize.ForeColor = objFont.Color
            Slfsay.ForeColor = objFont.Color
        Catch ex As Exception

        End Try
    End Sub
    '画文本对象
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Arms placement: the cross cursor and cour mark drawing mode, and dxlx names the object
        ' kind, here 2, the same value Butbt uses.
        Panemb.Cursor = Cursors.Cross
        TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 2
    End Sub
    Private Sub TButcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButcut.Click

        Try

            ' Removes the selected object from acpmb's controls; any exception, such as one from
            ' having no selection, is swallowed.
            acpmb.Controls.Remove(ACrol)

        Catch ex As Exception

        End Try

    End Sub
    '插入图片
    Private Sub Butimg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Panemb.Cursor = Cursors.Cross
        TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 3

    End Sub

    Private Sub TButopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButopen.Click
        ' A sheet is loaded only when the file, the sheet name and the connection string are all
        ' set and the file exists; otherwise Formexcel is shown instead.
        If fbt = "" Or ybt = "" Or strConn = "" Then
            Formexcel.ShowDialog()
            Exit Sub
        End If
        If (IO.File.Exists(fbt) = False) Then
            Formexcel.ShowDialog()
            Exit Sub
        End If
        Try

            extable = GetExcelToDataTableBySheet(fbt, ybt)
            ' sxtable and extable refer to the same DataTable, so a change made through either
            ' shows in both.
            sxtable = extable
            Grid1.SetDataBinding(extable)

            ' Every picker is rebuilt from the grid's header row. Comcol gets a blank first entry
            ' so its indices match Grid1 columns, Combt and Comyj start with a "空白" entry, and the
            ' rest start at column 1.
            Comcol.Items.Clear()
            Comcol.Items.Add("")
            ConMen.Items.Clear()
            Comxm1.Items.Clear()
            Comtj.Items.Clear()
            Combt.Items.Clear()
            Comyj.Items.Clear()
            Combt.Items.Add("空白")
            Comyj.Items.Add("空白")
            Combsetdat.Items.Clear()
            For fro As Integer = 1 To Grid1.Cols - 1
                Comcol.Items.Add(Grid1.Cell(1, fro).Text)
                Comxm1.Items.Add(Grid1.Cell(1, fro).Text)
                Comtj.Items.Add(Grid1.Cell(1, fro).Text)
                ' ConMen items carry the column number, for example "3.Name" for column 3.
                ConMen.Items.Add(fro & "." & Grid1.Cell(1, fro).Text)
                Combt.Items.Add(Grid1.Cell(1, fro).Text)
                Comyj.Items.Add(Grid1.Cell(1, fro).Text)
                Combsetdat.Items.Add(Grid1.Cell(1, fro).Text)
            Next
            Texbt.Text = fbt & " 共[" & extable.Rows.Count & "]行"
            ' Sets the default range in frtex..lrtex by row count: more than 10 rows gives 2 to 6,
            ' and 6 to 10 rows gives 2 to 3. With fewer rows the current values stay. Cheprall
            ' overrides this with 2 through Rows - 1; for Rows = 20 that is 2 to 19.
            If Grid1.Rows > 10 Then
                frtex.Text = 2
                lrtex.Text = 6
            ElseIf Grid1.Rows > 5 Then
                frtex.Text = 2
                lrtex.Text = 3
            End If
            If Cheprall.Checked = True Then
                frtex.Text = 2
                lrtex.Text = Grid1.Rows - 1
            End If
            getdycol()
            ' opexce turns True only after the load and every list update have succeeded; an error
            ' shows its message and leaves the flag as it was.
            opexce = True
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    Public Sub menclick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ExcelMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExcelMenu.Click
        Formexcel.ShowDialog()
    End Sub

    Private Sub Butright_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butright.Click
        ' NDdw gives the step in millimetres, and values outside 1 to 5 fall back to 1. With Raddx
        ' checked the arrows resize instead of moving, so right widens and left narrows.
        Dim nddx As Integer = System.Convert.ToInt32(NDdw.Value)
        If nddx > 5 Or nddx < 1 Then
            nddx = 1
        End If
        If Raddx.Checked = True Then
            towidth(nddx)
            Exit Sub
        End If
        toleft(nddx)
    End Sub


    Private Sub Butleft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butleft.Click
        Dim nddx As Integer = System.Convert.ToInt32(NDdw.Value)
        If nddx > 5 Or nddx < 1 Then
            nddx = 1
        End If
        If Raddx.Checked = True Then
            towidth(nddx * (-1))
            Exit Sub
        End If
        toleft(nddx * (-1))
    End Sub

    ''' <summary>
    ''' Up moves by a negative step. With Raddx checked it grows the height instead, while the down
    ''' arrow shrinks it.
    ''' </summary>
    Private Sub Buttop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttop.Click
        Dim nddx As Integer = System.Convert.ToInt32(NDdw.Value)
        If nddx > 5 Or nddx < 1 Then
            nddx = 1
        End If
        If Raddx.Checked = True Then
            toheight(nddx)
            Exit Sub
        End If

        totop(nddx * (-1))
    End Sub

    Private Sub Butboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butboot.Click
        Dim nddx As Integer = System.Convert.ToInt32(NDdw.Value)
        If nddx > 5 Or nddx < 1 Then
            nddx = 1
        End If
        If Raddx.Checked = True Then
            toheight(nddx * (-1))
            Exit Sub
        End If
        totop(nddx)
    End Sub

    '插入照片
    Private Sub Butpho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panemb.Cursor = Cursors.Cross
        TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 4
    End Sub

    Private Sub Butgt_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Butgt.MouseMove

    End Sub

    ''' <summary>
    ''' The six insert buttons differ only in dxlx: 1 for Butgt, 2 for Butbt, 3 for Butgp, 4 for
    ''' Butbp, 5 for Butts and 6 for Butew.
    ''' </summary>
    Private Sub Butgt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butgt.Click
        Panemb.Cursor = Cursors.Cross
        TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 1
    End Sub
    Private Sub Butbt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butbt.Click
        Panemb.Cursor = Cursors.Cross
        TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 2
    End Sub

    Private Sub Butgp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butgp.Click
        Panemb.Cursor = Cursors.Cross
        TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 3
    End Sub

    Private Sub Butbp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butbp.Click
        Panemb.Cursor = Cursors.Cross
        TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 4
    End Sub

    Private Sub Butts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butts.Click
        Panemb.Cursor = Cursors.Cross
        TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 5
    End Sub

    Private Sub Butew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butew.Click
        Panemb.Cursor = Cursors.Cross
        TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 6
    End Sub

End Class
