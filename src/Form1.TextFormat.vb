' Event handlers and helpers for a form that edits print templates made of labels and text boxes
' on the panel acpmb, and checks grid rows against photo files on disk. The selected control ACrol
' carries its formatting in AccessibleDescription as four comma-separated fields: field 0 is a
' spacing character, fields 1 and 2 are T/F flags toggled by TButuline and bkButton, and field 3
' is a digit 0–8 set by the dq* items. getgsstr rewrites one field and falls back to a default
' string. delspace and andspace rebuild the visible text to match field 0, while diszjj1 and
' spastr map a spacing character back onto the zjjtsm menu checks. getewm turns a string into a QR
' image through the AxQRmaker1 control.
Imports System.Text
Imports System.Management
Imports System
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO.MemoryStream
Imports System.Environment
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 照片检测按钮事件
    ''' </summary>
    Private Sub Butphotest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butphotest.Click
        ' The button's own caption is the toggle state: "检测照片" runs a check and switches the
        ' caption to "清除检测", and the second state restores black text and switches back.
        Dim str As String
        Dim strni As String
        Dim i, ui As Integer
        Dim phfn As String
        If Butphotest.Text = "检测照片" Then
            ' All four inputs are checked before anything is built, so the directory, column,
            ' extension and row range are known to be set when the path is assembled.
            If Texphdir.Text = "" Then
                MsgBox("没有设置存放照片的目录！", , "照片检测")
                Exit Sub
            End If
            If Comcol.SelectedIndex < 1 Then
                MsgBox("没有设置数据表中对应的照片文件名所在的列！")
                Exit Sub
            End If
            If Comkzm.Text = "" Then
                MsgBox("没有设置照片文件名的扩展名!")
                Exit Sub
            End If
            ' Val returns 0 for non-numeric text, so an empty or invalid start row fails the test
            ' below 2; an end row smaller than the start also fails.
            If Val(frtex.Text) < 2 Or Val(frtex.Text) > Val(lrtex.Text) Then
                MsgBox("数据表中检测范围设置错误！请在数据表中用鼠标拖动选择你要检测的行" & hcf & "可为多行，注册观察工具栏中的打印范围中的显示", , "照片检测")
                Exit Sub
            End If
            str = Texphdir.Text
            ' Texphdir was checked non-empty above, so Last() has a character to read; a trailing
            ' backslash is added only when it is missing.
            If str.Last() <> "\" Then str = str + "\"

            strni = "你想检测照片吗?" & hcf & "将在:" & str & "目录下" & hcf & "查找数据表中[" & Comcol.Text & "]列中，从第[" & frtex.Text & "]行到第[" & lrtex.Text & "]行的照片。"
            strni = strni + hcf + "查找到照片的将数据表中" & Comcol.Text & "列中标记为蓝色" & hcf & hcf
            ' The confirmation shows the exact path built for the first row so the user can see
            ' whether the directory and extension combine correctly.
            strni = strni + "第 " & frtex.Text & "行中照片路径为：" & str & Grid1.Cell(CInt(Val(frtex.Text)), Comcol.SelectedIndex).Text & Comkzm.Text
            If MsgBox(strni, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then

                phfn = "" : ui = 0 : i = 0
                ' The range is inclusive: frtex 2 and lrtex 5 check rows 2, 3, 4 and 5, four files
                ' in all, and ui + i equals that count afterwards.
                For rw As Double = Val(frtex.Text) To Val(lrtex.Text)
                    ' The extension is appended exactly as typed: "D:\pics\" + "1001" + ".jpg"
                    ' gives D:\pics\1001.jpg, so it must include its dot.
                    phfn = str + Grid1.Cell(CInt(rw), Comcol.SelectedIndex).Text + Comkzm.Text
                    If File.Exists(phfn) Then
                        Grid1.Cell(CInt(rw), Comcol.SelectedIndex).ForeColor = Color.Blue
                        ui += 1
                    Else
                        i += 1
                    End If
                Next
                MsgBox("检测完毕！找到照片[" & ui & "}人，未找到照片[" & i & "]人" & hcf & "详细请切换到数据表中观察，标记为蓝色的是找到的。")
                Butphotest.Text = "清除检测"
            End If
            Exit Sub

        End If
        ' Clearing reads frtex, lrtex and Comcol as they are now, not as they were during the
        ' check, so it resets whichever cells those values currently select.
        If Butphotest.Text = "清除检测" Then
            For rw As Double = Val(frtex.Text) To Val(lrtex.Text)
                Grid1.Cell(CInt(rw), Comcol.SelectedIndex).ForeColor = Color.Black
            Next
            Butphotest.Text = "检测照片"
        End If

    End Sub
    Private Sub GroupBox1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        ' opexce gates these reminders; once it is True, hovering shows nothing.
        If opexce = False Then MsgBox("请先打开Excel数据表，点击工具栏上的第一个打开按钮。")
    End Sub
    Private Sub Grsize_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grsize.MouseHover
        If opexce = False Then MsgBox("请先打开Excel数据表，点击工具栏上的第一个打开按钮。")
    End Sub
    Private Sub Grogj_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Grogj.MouseHover
        If opexce = False Then MsgBox("请先打开Excel数据表，点击工具栏上的第一个打开按钮。")
    End Sub
    Private Sub Numtcrow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Numtcrow.ValueChanged

        ' Mirrors the numeric box into the form-level r on every change.
        r = Numtcrow.Value
    End Sub

    Private Sub TButnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButnew.Click

        ' The prompt appears only when the panel holds more than one control; otherwise the click
        ' does nothing.
        If acpmb.Controls.Count > 1 Then
            If MsgBox("如未保存，请保存后再新建，是否新建模板？", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                mbclear(acpmb) : setpaper() : Panelsetpaper.Enabled = True
            End If
        End If

    End Sub

    Private Sub Grsize_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grsize.Enter

    End Sub

    Private Sub TButprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButprint.Click
        printzs("p")


    End Sub

    Private Sub ConMen_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ConMen.Opening

    End Sub

    Private Sub TButLdq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButLdq.Click

        ' Replaces the whole format string, not one field; because "" and "C" do not hold four
        ' fields, the next getgsstr call on this control returns the default ",F,F,0".
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") Else ACrol.AccessibleDescription = ""

    End Sub

    Private Sub TButCdq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButCdq.Click

        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") Else ACrol.AccessibleDescription = "C"

    End Sub

    Private Sub TButRdq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButRdq.Click

        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") Else ACrol.AccessibleDescription = "R"

    End Sub

    Private Sub TButuline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButuline.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ' The button's Checked state, not the stored field, decides which value is written, so the
        ' two can disagree when a different control is selected.
        If TButuline.Checked Then
            ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "F", 1)
            TButuline.Checked = False
        Else
            ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "T", 1)
            TButuline.Checked = True
        End If

    End Sub

    Private Sub NUscot_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUscot.ValueChanged
        ' ymfs records which input was edited last: the count boxes set it False, and the size
        ' text boxes below set it True, with Label17 showing the active mode.
        ymfs = False
        Label17.Text = "卡数定大小" : Label17.ForeColor = Color.Blue
    End Sub

    Private Sub NUhcot_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUhcot.ValueChanged
        ymfs = False
        Label17.Text = "卡数定大小" : Label17.ForeColor = Color.Blue
    End Sub

    Private Sub Texcah_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Texcah.TextChanged
        ymfs = True
        Label17.Text = "大小定卡数" : Label17.ForeColor = Color.Green
    End Sub

    Private Sub Texcaw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Texcaw.TextChanged
        ymfs = True
        Label17.Text = "大小定卡数" : Label17.ForeColor = Color.Green
    End Sub

    Public Sub tooltf(ByVal t As Boolean)
        ' bt is untyped, so Name and Enabled are resolved late at run time; every toolbar item
        ' except TButopen and TBuopmb follows t.
        Dim bt
        For Each bt In ToolStrip1.Items
            If bt.name = "TButopen" Or bt.name = "TBuopmb" Then Continue For


            bt.Enabled = t
        Next
        Grogj.Enabled = t

    End Sub
    Private Sub Menuid0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuid0.Click

    End Sub


    Private Sub PastMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastMenuItem.Click
        Dim lab As Label
        Dim uc As TextBox
        Dim nltx As String
        ' pmoa must be positive for a paste to happen; whodx maps the copied Tag to "A" for a new
        ' TextBox or "B" for a new Label.
        If pmoa > 0 Then
            nltx = whodx(copydx.Tag)
            If nltx = "A" Then
                uc = New TextBox
                uc.Text = copydx.Text : uc.Font = copydx.Font : uc.ForeColor = copydx.ForeColor : uc.BorderStyle = BorderStyle.FixedSingle : uc.Multiline = True
                acpmb.Controls.Add(uc)
                ' The Tag is copied so the pasted control keeps the same type code. Position comes
                ' from pux/puy.
                uc.Left = pux : uc.Top = puy : uc.Size = copydx.Size : uc.Tag = copydx.Tag
                AddHandler uc.MouseDown, AddressOf Me.downbut
                AddHandler uc.MouseMove, AddressOf Me.movebut
                AddHandler uc.Move, AddressOf Me.norecbut
                ' Only the TextBox branch advances pmoa by 15; pasting a Label leaves it
                ' unchanged.
                pmoa += 15
            End If
            If nltx = "B" Then
                lab = New Label
                ' Pasted labels get the ConMen context menu and a Gainsboro background; pasted
                ' text boxes get neither.
                lab.ContextMenuStrip = ConMen
                lab.AutoSize = False
                lab.BorderStyle = BorderStyle.FixedSingle
                lab.Text = copydx.Text : lab.Font = copydx.Font : lab.ForeColor = copydx.ForeColor
                lab.BackColor = Color.Gainsboro
                acpmb.Controls.Add(lab)
                lab.Left = pux : lab.Top = puy : lab.Size = copydx.Size : lab.Tag = copydx.Tag
                AddHandler lab.MouseDown, AddressOf Me.downbut
                AddHandler lab.MouseMove, AddressOf Me.movebut
                AddHandler lab.Move, AddressOf Me.norecbut
            End If
        End If
    End Sub

    Private Sub Chectline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chectline.CheckedChanged
        ' Runs on every change of Chectline, checked or unchecked, and always selects index 1.
        Comcutline.SelectedIndex = 1
    End Sub

    Private Sub Butcol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butcol.Click
        ' The dialog is disposed whether or not the user confirmed.
        Dim nwz As New ColorDialog
        If nwz.ShowDialog() = DialogResult.OK Then Butcol.BackColor = nwz.Color
        nwz.Dispose()

    End Sub


    Public Function StringAsUtf8Bytes(ByVal strData As String) As Byte()
        Return Encoding.UTF8.GetBytes(strData)
    End Function
    ''' <summary>
    ''' Rewrites field x of a four-field string with st1, e.g. getgsstr(",F,F,0", "T", 1) gives
    ''' ",T,F,0". Empty or malformed input returns the default ",F,F,0", discarding any other fields
    ''' it held.
    ''' </summary>
    Function getgsstr(ByVal st As String, ByVal st1 As String, ByVal x As Integer) As String
        Dim arr As String() : Dim kjst As String : Dim i As Integer
        If st = "" Then Return ",F,F,0"
        Try
            arr = st.Split(",")
            kjst = ""
            If arr.Length = 4 Then
                For i = 0 To arr.Length - 1
                    If i = x Then kjst = kjst & st1 Else kjst = kjst & arr(i)
                    ' A comma follows only the first three fields, so the result never ends in a
                    ' comma.
                    If i < 3 Then kjst = kjst & ","
                Next
            Else
                Return ",F,F,0"
            End If
            Return kjst
        Catch ex As Exception
            Return ",F,F,0"
        End Try
    End Function

    Private Sub bkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bkButton.Click
        If ACrol Is Nothing Then
            MsgBox("请先选择一个对象，再设置")
            Exit Sub
        End If
        If bkButton.Checked Then
            ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "F", 2)
            bkButton.Checked = False
        Else
            ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "T", 2)
            bkButton.Checked = True
        End If

    End Sub

    Private Sub zjjtsm1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zjjtsm1.Click
        Dim txsm As String
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ' Existing spacing is stripped first so a spacing change never stacks onto spaces already
        ' in the text.
        txsm = delspace(ACrol.Text)
        ACrol.Text = andspace(txsm, "")
        ' Field 0 becomes empty, recording that no spacing character is inserted.
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "", 0)
        zjjtsm1.Checked = True : zjjtsm2.Checked = False : zjjtsm3.Checked = False
        zjjtsm.Text = "小"
    End Sub
    ''' <summary>
    ''' Drops every ASCII space and full-width space anywhere in the trimmed text, e.g. "张 三"
    ''' becomes "张三". When nothing is left, mjstr was never assigned and Nothing is returned.
    ''' </summary>
    Function delspace(ByVal st As String)
        Dim mjstr As String : Dim adc As String
        st = Trim(st)
        Dim xuh As Integer
        For xuh = 1 To Len(st)
            adc = Mid(st, xuh, 1)
            If adc = " " Or adc = "　" Then
            Else
                mjstr = mjstr + adc
            End If
        Next
        Return mjstr
    End Function
    Function andspace(ByVal st As String, ByVal sp As String)
        Dim mjstr As String : Dim adc As String
        st = Trim(st)
        If sp = "" Or sp = " " Or sp = "　" Then
        Else
            sp = ""
        End If
        Dim xuh As Integer
        For xuh = 1 To Len(st)
            adc = Mid(st, xuh, 1)
            If xuh = Len(st) Then
                mjstr = mjstr + adc
            Else
                mjstr = mjstr + adc + sp
            End If
        Next
        Return mjstr

    End Function
    Private Sub zjjtsm2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zjjtsm2.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        zjjtsm.Text = "中"
        Dim txsm As String = delspace(ACrol.Text)
        ' Field 0 stores the inserted spacing character so the format string and the text agree.
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, " ", 0)
        ACrol.Text = andspace(txsm, " ")
        zjjtsm1.Checked = False : zjjtsm3.Checked = False : zjjtsm2.Checked = True
        zjjtsm.Text = "中"
    End Sub

    Private Sub zjjtsm3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zjjtsm3.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        Dim txsm As String = delspace(ACrol.Text)
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "　", 0)
        ACrol.Text = andspace(txsm, "　")
        zjjtsm1.Checked = False : zjjtsm2.Checked = False : zjjtsm3.Checked = True
        zjjtsm.Text = "大"

    End Sub

    Private Sub dqlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dqlt.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ' Field 3 takes a digit 0–8 from the nine dq* items, and DqButton shows the matching
        ' item's image.
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "0", 3)
        DqButton.Image = dqlt.Image
    End Sub

    Private Sub dqct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dqct.Click

        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "1", 3)
        DqButton.Image = dqct.Image


    End Sub

    Private Sub dqrt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dqrt.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "2", 3)
        DqButton.Image = dqrt.Image


    End Sub

    Private Sub dqlc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dqlc.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "3", 3)
        DqButton.Image = dqlc.Image

    End Sub

    Private Sub dqcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dqcc.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "4", 3)
        DqButton.Image = dqcc.Image

    End Sub

    Private Sub dqrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dqrc.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "5", 3)
        DqButton.Image = dqrc.Image

    End Sub

    Private Sub dqlb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dqlb.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "6", 3)
        DqButton.Image = dqlb.Image

    End Sub

    Private Sub dqcb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dqcb.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "7", 3)
        DqButton.Image = dqcb.Image

    End Sub

    Private Sub dqrb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dqrb.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ACrol.AccessibleDescription = getgsstr(ACrol.AccessibleDescription, "8", 3)
        DqButton.Image = dqrb.Image

    End Sub
    Function diszjj1(ByVal st As String) As Integer
        Try


            If st = " " Then zjjtsm1.Checked = False : zjjtsm3.Checked = False : zjjtsm2.Checked = True : zjjtsm.Text = "中" : Exit Function
            If st = "　" Then
                zjjtsm1.Checked = False : zjjtsm2.Checked = False : zjjtsm3.Checked = True

                zjjtsm.Text = "大" : Exit Function
            End If
            zjjtsm1.Checked = True : zjjtsm2.Checked = False : zjjtsm3.Checked = False
            zjjtsm.Text = "小"
        Catch ex As Exception
            Return 0
        End Try
    End Function


    Function spastr(ByVal st As String) As String
        Try

            If st.Length > 1 Then
                If st.Substring(1, 1) = " " Then Return st.Substring(1, 1)
                If st.Substring(1, 1) = "　" Then Return st.Substring(1, 1)
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Counts commas and accepts only exactly three, so the result always has four elements. Its
    ''' fallback ends in "L", unlike getgsstr's "0".
    ''' </summary>
    Function splitgs(ByVal st As String) As String()
        Dim i As Integer = 0
        Try
            For x = 0 To st.Length - 1
                If st.Substring(x, 1) = "," Then i = i + 1
            Next
            If i <> 3 Then Return ",F,F,L".Split(",")
            Return st.Split(",")
        Catch ex As Exception
            Return ",F,F,L".Split(",")
        End Try
    End Function

    Function getewm(ByVal cs As String) As Image
        ' Empty input returns Nothing without touching the QR control.
        If cs = "" Then Exit Function
        Try
            ' The encoder is configured with fixed settings on every call, fed the UTF-8 bytes and
            ' refreshed before Picture is read; any exception yields Nothing.
            With AxQRmaker1
                .ModelNo = 2
                .CellPitch = 5
                .CellUnit = 203
                .QuietZone = 0

                .InputDataB = StringAsUtf8Bytes(cs)
                .Refresh()
                Return .Picture
            End With
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
