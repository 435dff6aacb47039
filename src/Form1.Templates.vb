Imports System.IO
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' savemb writes to this path when called with "s". It is empty when no file is chosen yet, so
    ''' the next save asks for a name. savemb and opmb set it, and mbclear empties it.
    ''' </summary>
    Dim mbpath As String = ""    '当前模板文件

    ''' <summary>
    ''' 保存模板。"s" 存回打开或上次保存的文件（第一次时询问文件名），"o" 另存为。
    ''' </summary>
    Public Sub savemb(ByVal mode As String)
        Dim fn As String = mbpath
        ' A dialog picks the target for mode "o" or when no file is chosen yet. Cancelling returns
        ' before anything is built or written, so mbpath is unchanged.
        If mode = "o" Or fn = "" Then
            Dim sfd As New SaveFileDialog
            sfd.Filter = "模板文件 (*.xml)|*.xml"
            sfd.RestoreDirectory = True
            If sfd.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            fn = sfd.FileName
        End If
        ' 页面设置：纸张、方向、边距、每页卡数与间隔、卡片尺寸、背景、标题和页脚、打印选项
        Dim mb As XElement = <mb>
                                 <page paper=<%= Compaper.SelectedIndex %> zdy=<%= Chezdypa.Checked %> w=<%= Texw.Text %> h=<%= Texh.Text %>
                                     hx=<%= Radhx.Checked %> ml=<%= NUpleft.Value %> mr=<%= NUpright.Value %> mt=<%= NUptop.Value %> mbt=<%= NUpbutm.Value %>
                                     hcot=<%= NUhcot.Value %> scot=<%= NUscot.Value %> hjg=<%= NUhjg.Value %> sjg=<%= NUsjg.Value %>
                                     caw=<%= Texcaw.Text %> cah=<%= Texcah.Text %> ymfs=<%= ymfs %> kzw=<%= kzw %> kzh=<%= kzh %>
                                     pw=<%= acpmb.Width %> ph=<%= acpmb.Height %> bj=<%= bjimgpt %>/>
                                 <title bt=<%= Chebt.Checked %> bt0=<%= Textbt.Text %> btc=<%= Combt.SelectedIndex %> bt1=<%= Textbt1.Text %>
                                     yj=<%= Cheyj.Checked %> yj0=<%= Textyj.Text %> yjc=<%= Comyj.SelectedIndex %> yj1=<%= Textyj1.Text %>
                                     dq=<%= Combodq.SelectedIndex %> btpag=<%= Chebtpag.Checked %> yjpag=<%= Cheyjpag.Checked %>
                                     font=<%= ybtfont.Name %> size=<%= ybtfont.Size %> style=<%= CInt(ybtfont.Style) %> color=<%= btr.Color.ToArgb %>/>
                                 <print yb=<%= Cheyb.Checked %> tcfk=<%= Chetcfk.Checked %> gdfk=<%= Chegdfk.Checked %> ctline=<%= Chectline.Checked %>
                                     cutline=<%= Comcutline.SelectedIndex %> lcolor=<%= Butcol.BackColor.ToArgb %> lw=<%= CulineNupd.Value %>
                                     jo=<%= Chejo.Checked %> dasp=<%= Comdasp.SelectedIndex %>/>
                             </mb>
        ' 每个对象：类型标记、文本、位置、大小、字体、颜色、格式/图片路径/照片目录/条码设置
        For Each c As Control In acpmb.Controls
            ' The ShapeContainer belongs to the panel itself, not to the design, so it is never
            ' saved; mbclear also never removes it.
            If TypeOf c Is ShapeContainer Then Continue For
            ' Tag carries the type code that mbdx reads back through whodx. The ad attribute is
            ' what mbdx later uses as the image path for type C and passes to getsm for type E.
            mb.Add(<dx tag=<%= c.Tag %> text=<%= c.Text %> x=<%= c.Left %> y=<%= c.Top %> w=<%= c.Width %> h=<%= c.Height %>
                       font=<%= c.Font.Name %> size=<%= c.Font.Size %> style=<%= CInt(c.Font.Style) %> color=<%= c.ForeColor.ToArgb %>
                       an=<%= c.AccessibleName %> ad=<%= c.AccessibleDescription %>/>)
        Next
        ' An exception from the write leaves the method before the next line, so mbpath changes
        ' only after a successful save.
        mb.Save(fn)
        mbpath = fn
    End Sub

    ''' <summary>
    ''' 清除模板对象，只留下面板自己的 ShapeContainer；背景也一并清除。
    ''' </summary>
    Public Sub mbclear(ByVal pemb As Panel)
        ' The loop runs backwards because RemoveAt shifts later controls down; a forward loop
        ' would skip the control after each removal.
        For i As Integer = pemb.Controls.Count - 1 To 0 Step -1
            If Not TypeOf pemb.Controls(i) Is ShapeContainer Then pemb.Controls.RemoveAt(i)
        Next
        ' The old background is disposed before the reference is dropped, releasing the image and
        ' the file that Image.FromFile keeps open.
        If Not pemb.BackgroundImage Is Nothing Then pemb.BackgroundImage.Dispose()
        pemb.BackgroundImage = Nothing
        bjimgpt = "" : Chemb2.Checked = False : Butrec.Text = "背景"
        ' The selection is cleared and Rec1 hidden, since the selected control is no longer on the
        ' panel.
        ACrol = Nothing : Rec1.Visible = False
        mbpath = ""
    End Sub

    ''' <summary>
    ''' 打开模板：先清面板，再按保存的设置恢复纸张和页面布局，最后照 Panemb_MouseUp 重建各对象。
    ''' </summary>
    Public Sub opmb(ByVal fn As String)
        Dim mb As XElement = Nothing
        Try
            ' Any load error, such as a missing file or malformed XML, leaves mb as Nothing and
            ' falls through to the check below.
            mb = XElement.Load(fn)
        Catch ex As Exception
        End Try
        ' The root must be named mb and contain a page element; a file failing either check is
        ' rejected before the panel is cleared.
        If mb Is Nothing OrElse mb.Name.LocalName <> "mb" OrElse mb.<page>.Count = 0 Then
            MsgBox("不是模板文件：" & fn)
            Exit Sub
        End If
        ' Clearing happens only after validation, so a rejected file leaves the current design in
        ' place.
        mbclear(acpmb)
        Dim p As XElement = mb.<page>(0), t As XElement = mb.<title>(0)
        ' 纸张设置，与用户操作顺序相同，再点[确定]
        If Val(p.@paper) < Compaper.Items.Count Then Compaper.SelectedIndex = Val(p.@paper)
        Chezdypa.Checked = CBool(p.@zdy)
        Texw.Text = p.@w : Texh.Text = p.@h
        If CBool(p.@hx) Then Radhx.Checked = True Else Radzx.Checked = True
        NUpleft.Value = Val(p.@ml) : NUpright.Value = Val(p.@mr) : NUptop.Value = Val(p.@mt) : NUpbutm.Value = Val(p.@mbt)
        ' setpaper runs only after every paper field is filled, so it sees the restored size,
        ' orientation and margins together.
        setpaper()
        ' 页面布局，按卡数点[确定]；卡片尺寸再用保存时的值，免得毫米取整后变了
        NUhcot.Value = Val(p.@hcot) : NUscot.Value = Val(p.@scot) : NUhjg.Value = Val(p.@hjg) : NUsjg.Value = Val(p.@sjg)
        ' ymfs is forced False before the layout button runs, so the layout comes from the card
        ' counts and gaps.
        ymfs = False
        Butymset_Click(Nothing, Nothing)
        Texcaw.Text = p.@caw : Texcah.Text = p.@cah
        ' kzw, kzh and the design panel size are taken straight from the file after the layout
        ' step, so the stored values are the ones kept.
        kzw = Val(p.@kzw) : kzh = Val(p.@kzh)
        acpmb.Size = New Size(Val(p.@pw), Val(p.@ph))
        ' Setting Texcaw and Texcah fires their TextChanged handlers, which set ymfs to True, so
        ' the saved mode is written back only after them.
        ymfs = CBool(p.@ymfs)
        ' 标题和页脚
        Chebt.Checked = CBool(t.@bt) : Textbt.Text = t.@bt0 : Textbt1.Text = t.@bt1
        If Val(t.@btc) < Combt.Items.Count Then Combt.SelectedIndex = Val(t.@btc)
        Cheyj.Checked = CBool(t.@yj) : Textyj.Text = t.@yj0 : Textyj1.Text = t.@yj1
        If Val(t.@yjc) < Comyj.Items.Count Then Comyj.SelectedIndex = Val(t.@yjc)
        If Val(t.@dq) < Combodq.Items.Count Then Combodq.SelectedIndex = Val(t.@dq)
        Chebtpag.Checked = CBool(t.@btpag) : Cheyjpag.Checked = CBool(t.@yjpag)
        ' Style is stored as the integer of the FontStyle flags; Bold plus Italic is saved as 3
        ' and comes back with both flags.
        ybtfont = New Font(t.@font, CSng(Val(t.@size)), CType(Val(t.@style), FontStyle))
        btr.Color = Color.FromArgb(Val(t.@color))
        ' 打印选项：打印背景、文本边框、裁切线、日期格式
        For Each o As XElement In mb.<print>
            Cheyb.Checked = CBool(o.@yb) : Chetcfk.Checked = CBool(o.@tcfk) : Chegdfk.Checked = CBool(o.@gdfk)
            ' These options are set only inside the loop over print elements, so a file without
            ' one keeps the current options; with several, the last wins.
            Chectline.Checked = CBool(o.@ctline)
            If Val(o.@cutline) < Comcutline.Items.Count Then Comcutline.SelectedIndex = Val(o.@cutline)
            Butcol.BackColor = Color.FromArgb(Val(o.@lcolor)) : CulineNupd.Value = Val(o.@lw)
            Chejo.Checked = CBool(o.@jo)
            If Val(o.@dasp) < Comdasp.Items.Count Then Comdasp.SelectedIndex = Val(o.@dasp)
        Next
        ' 背景
        If p.@bj <> "" Then
            ' A missing background file is reported but does not stop the load; the template opens
            ' without it.
            If File.Exists(p.@bj) Then
                ' The image keeps its file open while in use; mbclear disposes it before the next
                ' template.
                acpmb.BackgroundImage = Image.FromFile(p.@bj)
                acpmb.BackgroundImageLayout = ImageLayout.Stretch
                bjimgpt = p.@bj : Chemb2.Checked = True : Butrec.Text = "清除"
            Else
                MsgBox("背景图片不存在：" & p.@bj)
            End If
        End If
        ' 对象
        For Each x As XElement In mb.<dx>
            Dim c As Control = mbdx(x.@tag, x.@ad)
            acpmb.Controls.Add(c)
            ' Tag is set from the file here because mbdx used it only to choose the control type.
            c.Tag = x.@tag
            c.Text = x.@text
            c.Font = New Font(x.@font, CSng(Val(x.@size)), CType(Val(x.@style), FontStyle))
            c.ForeColor = Color.FromArgb(Val(x.@color))
            c.AccessibleName = x.@an
            ' AccessibleDescription is restored so a later save writes the same ad value back.
            c.AccessibleDescription = x.@ad
            c.Left = Val(x.@x) : c.Top = Val(x.@y)
            c.Size = New Size(Val(x.@w), Val(x.@h))
            ' Loaded objects get the same mouse and move handlers as objects drawn by hand, so
            ' they can be selected and dragged.
            AddHandler c.MouseDown, AddressOf downbut
            AddHandler c.MouseMove, AddressOf movebut
            AddHandler c.Move, AddressOf norecbut
        Next
        ' mbpath is set last, so a plain save after opening writes back to this file.
        mbpath = fn
    End Sub

    ''' <summary>
    ''' 按类型标记新建对象，外观与 Panemb_MouseUp 所建相同，图片重新载入。
    ''' </summary>
    Private Function mbdx(ByVal tg As String, ByVal ad As String) As Control
        ' whodx turns the tag into a single letter: A gives a TextBox, B a Label, and anything
        ' else a PictureBox.
        Dim dxlxs As String = whodx(tg)
        If dxlxs = "A" Then
            Dim txcj As TextBox = New TextBox()
            txcj.BorderStyle = BorderStyle.FixedSingle
            txcj.TextAlign = HorizontalAlignment.Left
            txcj.Multiline = True
            Return txcj
        End If
        If dxlxs = "B" Then
            Dim lab As Label = New Label
            lab.ContextMenuStrip = ConMen
            lab.AutoSize = False
            lab.BorderStyle = BorderStyle.FixedSingle
            lab.BackColor = Color.Gainsboro
            Return lab
        End If
        ' A code other than C to F gets a PictureBox with no border and no image.
        Dim pc As PictureBox = New PictureBox
        If dxlxs = "C" Then
            pc.BorderStyle = BorderStyle.FixedSingle
            pc.SizeMode = PictureBoxSizeMode.StretchImage
            ' A missing image file is reported and the box stays empty, so the rest of the
            ' template still loads.
            If File.Exists(ad) Then
                pc.Image = Image.FromFile(ad)
            Else
                MsgBox("图片文件不存在：" & ad)
            End If
        ElseIf dxlxs = "D" Then
            pc.BorderStyle = BorderStyle.FixedSingle
            pc.SizeMode = PictureBoxSizeMode.StretchImage
            ' Type D always shows ph.jpg from the application folder, whatever ad holds.
            pc.Image = Image.FromFile(Path.Combine(Application.StartupPath, "ph.jpg"))
        ElseIf dxlxs = "E" Then
            ' 条形码：已打开数据时按第 r 行重画，否则用占位图
            pc.BorderStyle = BorderStyle.FixedSingle
            pc.ContextMenuStrip = ConMen
            ' Real data is drawn only when a sheet is open and r is below the grid's row count;
            ' dxindex(tg) picks the column, and ad is passed to getsm with the cell text.
            If opexce And r < Grid1.Rows Then
                pc.Image = getsm(ad, Grid1.Cell(r, dxindex(tg)).Text)
            Else
                pc.Image = Image.FromFile(Path.Combine(Application.StartupPath, "tscode.jpg"))
            End If
        ElseIf dxlxs = "F" Then
            pc.SizeMode = PictureBoxSizeMode.StretchImage
            pc.ContextMenuStrip = ConMen
            ' Type F reads the same cell through getewm, which returns Nothing for an empty cell
            ' and leaves the box blank.
            If opexce And r < Grid1.Rows Then
                pc.Image = getewm(Grid1.Cell(r, dxindex(tg)).Text)
            Else
                pc.Image = Image.FromFile(Path.Combine(Application.StartupPath, "ercode.jpg"))
            End If
        End If
        Return pc
    End Function

    ''' <summary>
    ''' Both the toolbar button and the menu item open templates through opmb.
    ''' </summary>
    Private Sub TBuopmb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBuopmb.Click, OpmbMenu.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "模板文件 (*.xml)|*.xml|所有文件 (*.*)|*.*"
        ofd.RestoreDirectory = True
        ' Cancelling the dialog does nothing, and the current design is kept.
        If ofd.ShowDialog = System.Windows.Forms.DialogResult.OK Then opmb(ofd.FileName)
    End Sub

    Private Sub TButcopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButcopy.Click
        If ACrol Is Nothing Then MsgBox("请先选择一个对象，再设置") : Exit Sub
        ' 粘贴位置在原对象右下 pmoa 像素处
        copydx = ACrol
        ' PastMenuItem_Click adds 15 after each TextBox paste, so three toolbar pastes land 15, 30
        ' and 45 pixels right of and below the original.
        pmoa = 15
        PastMenuItem.Enabled = True
    End Sub

    Private Sub TButpase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TButpase.Click
        ' pmoa stays 0 until something is copied, so pasting first does nothing.
        If pmoa = 0 Then Exit Sub
        pux = copydx.Left + pmoa : puy = copydx.Top + pmoa
        ' The menu handler rebuilds the control at the pux and puy set here.
        PastMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' acpmb switches to Panemb only when TabPage3 is selected; other tabs leave it unchanged.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        ' 设计面板随选项卡切换
        If TabControl2.SelectedTab Is TabPage3 Then acpmb = Panemb
    End Sub
End Class
