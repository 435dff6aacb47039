Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Globalization

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' First and last data rows to print, read from frtex and lrtex on each call to printzs.
    ''' </summary>
    Dim dyfr, dylr As Integer          '打印的起止行
    ''' <summary>
    ''' Horizontal and vertical gaps between cards: the spin box value divided by 0.254 and rounded
    ''' on assignment, so 5 becomes 20.
    ''' </summary>
    Dim dyhjg, dysjg As Integer        '打印时卡片的横竖间隔

    ''' <summary>
    ''' 打印卡证，"v" 预览，其它直接打印
    ''' </summary>
    Public Sub printzs(ByVal ms As String)
        If opexce = False Then MsgBox("请先打开Excel数据表，点击工具栏上的第一个打开按钮。") : Exit Sub
        ' A layout must have set a card width and height before anything is drawn.
        If kzw <= 0 Or kzh <= 0 Then MsgBox("请先进行页面布局设置，并点[确定]按钮") : Exit Sub
        ' 间隔与 Butymset 的算法相同
        Dim cm As Single = 0.254
        dyhjg = Convert.ToSingle(NUhjg.Value) / cm
        dysjg = Convert.ToSingle(NUsjg.Value) / cm
        ' dyyls is the number of cards per row (pd_PrintPage takes the column as k Mod dyyls), and
        ' senls is the number of rows of cards.
        dyyls = hcot : senls = scot
        ' 横向时 Butymset 已对调卡片宽高，一页证数为(竖横)
        If ps.Landscape Then
            dyyls = scot : senls = hcot
            Dim t As Integer = dyhjg : dyhjg = dysjg : dysjg = t
        End If
        dyfr = Val(frtex.Text) : dylr = Val(lrtex.Text)
        ' Ceiling division: rows 3 to 12 with 2 by 2 cards give (12 - 3 + 4) \ 4 = 3 pages.
        zpagsum = (dylr - dyfr + dyyls * senls) \ (dyyls * senls)
        pagsum = 0
        ' The previous background image is released before an optional new one is loaded from
        ' bjimgpt.
        If Not bjimgg Is Nothing Then bjimgg.Dispose()
        bjimgg = Nothing
        If Cheyb.Checked And Chemb2.Checked And bjimgpt <> "" Then bjimgg = Image.FromFile(bjimgpt)

        pDocument = New PrintDocument
        pDocument.PrinterSettings = ps.PrinterSettings
        ' Mono 的预览和 PageBounds 只用纸张的宽高，不看 Landscape：横向时交给文档宽高对调的纵向纸
        ps1 = ps.Clone()
        ' This branch runs only under Mono, where a landscape page is given as a portrait paper
        ' with width and height swapped.
        If ps.Landscape And Not Type.GetType("Mono.Runtime") Is Nothing Then
            ps1.Landscape = False
            ps1.PaperSize = New PaperSize(ps.PaperSize.PaperName, ps.PaperSize.Height, ps.PaperSize.Width)
        End If
        pDocument.DefaultPageSettings = ps1
        AddHandler pDocument.PrintPage, AddressOf pd_PrintPage
        AddHandler pDocument.BeginPrint, AddressOf pd_BeginPrint
        AddHandler pDocument.EndPrint, AddressOf pd_endPrint
        If ms = "v" Then
            ' Mono 的预览窗口打印按钮不打印，接上它 (.NET 的预览窗口没有 ToolBar)
            For Each c As Control In pv.Controls
                If TypeOf c Is ToolBar Then
                    ' Removing the handler before adding it keeps repeated previews from attaching
                    ' pvprint more than once.
                    RemoveHandler CType(c, ToolBar).ButtonClick, AddressOf pvprint
                    AddHandler CType(c, ToolBar).ButtonClick, AddressOf pvprint
                End If
            Next
            pv.Document = pDocument
            pv.ShowDialog()
        Else
            pDocument.Print()
        End If
    End Sub

    '预览窗口的打印按钮
    Private Sub pvprint(ByVal sender As Object, ByVal e As ToolBarButtonClickEventArgs)
        If e.Button Is CType(sender, ToolBar).Buttons(0) Then
            ' Only the first toolbar button prints. A non-preview controller makes IsPreview false
            ' in drawstr, so the Mono text scaling applies.
            pDocument.PrintController = New StandardPrintController
            pDocument.Print()
        End If
    End Sub

    '打印一页
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim g As Graphics = e.Graphics
        Dim mb As Rectangle = e.MarginBounds
        Dim n As Integer = dyyls * senls
        ' First data row on this page. With dyfr 3 and n 4, the second page (pagsum 1) starts at
        ' row 7.
        Dim rw As Integer = dyfr + pagsum * n   '本页第一行
        ' pagsum is raised before the title is drawn, so page numbers start at 1.
        pagsum += 1
        '标题
        If Chebt.Checked Then
            ybtstr = getbt(rw)
            If Chebtpag.Checked Then ybtstr = ybtstr & " 第" & pagsum & "页/共" & zpagsum & "页"
            ' The title fills the top margin strip from y 0 down to the margin.
            btrec = New Rectangle(mb.Left, 0, mb.Width, mb.Top)
            setdq(btfom, Combodq.SelectedIndex)
            drawstr(g, ybtstr, ybtfont, btr, btrec, btfom)
        End If
        '页脚
        If Cheyj.Checked Then
            yyjstr = getyj(rw)
            If Cheyjpag.Checked Then yyjstr = yyjstr & " 第" & pagsum & "页/共" & zpagsum & "页"
            ' The footer fills the space from the bottom margin to the page edge, using the same
            ' font, brush and alignment as the title.
            yjrec = New Rectangle(mb.Left, mb.Bottom, mb.Width, e.PageBounds.Height - mb.Bottom)
            setdq(btfom, Combodq.SelectedIndex)
            drawstr(g, yyjstr, ybtfont, btr, yjrec, btfom)
        End If
        '卡片 先行后列
        For k As Integer = 0 To n - 1
            ' The last page may hold fewer cards than n.
            If rw + k > dylr Then Exit For
            ' Cards fill across first. With dyyls 2, k 3 falls in column 1 and row 1 of the page
            ' grid.
            zcrec = New Rectangle(mb.Left + (k Mod dyyls) * (kzw + dyhjg), mb.Top + (k \ dyyls) * (kzh + dysjg), kzw, kzh)
            drawzs(g, rw + k)
            '裁切线
            If Chectline.Checked Then
                Dim pn As New Pen(Butcol.BackColor, CSng(CulineNupd.Value))
                Dim ds() As DashStyle = {DashStyle.Solid, DashStyle.Dash, DashStyle.Dot, DashStyle.DashDot}
                ' Entry 0, or no selection, keeps the pen solid.
                If Comcutline.SelectedIndex > 0 Then pn.DashStyle = ds(Comcutline.SelectedIndex)
                g.DrawRectangle(pn, zcrec)
                pn.Dispose()
            End If
        Next
        ' More pages follow while the next page's first row is within range: 7 + 4 = 11, which is
        ' within a last row of 12.
        e.HasMorePages = rw + n <= dylr
        ' Resetting pagsum lets a later print of the same document start again at dyfr.
        If Not e.HasMorePages Then pagsum = 0
    End Sub

    '画一张卡片，rw 为数据行
    Private Sub drawzs(ByVal g As Graphics, ByVal rw As Integer)
        If Not bjimgg Is Nothing Then
            ' The background is drawn first and stretched over the card, so the controls paint on
            ' top of it.
            bjrec = zcrec
            g.DrawImage(bjimgg, bjrec)
        End If
        For Each c As Control In acpmb.Controls
            Dim dl As String = whodx(c.Tag)
            Dim cel As String = ""
            ' zcrec1 places the control inside the current card and is shared with drawtex and
            ' drimg.
            zcrec1 = New Rectangle(zcrec.Left + c.Left, zcrec.Top + c.Top, c.Width, c.Height)
            ' Data controls read row rw at the column held in the tag's digits, so tag "B005"
            ' reads column 5.
            If dl = "B" Or dl = "D" Or dl = "E" Or dl = "F" Then cel = Grid1.Cell(rw, dxindex(c.Tag)).Text
            Select Case dl
                Case "A"      '固定文本
                    drawtex(g, c, c.Text, Chegdfk.Checked)
                Case "B"      '填充文本
                    If Chejo.Checked And Comdasp.SelectedIndex > 0 And IsDate(cel) Then
                        ' Dates are reformatted with the invariant culture only when Chejo is
                        ' checked and a format past entry 0 is chosen.
                        cel = CDate(cel).ToString(Comdasp.Text, CultureInfo.InvariantCulture)
                    End If
                    drawtex(g, c, andspace(delspace(cel), splitgs(c.AccessibleDescription)(0)), Chetcfk.Checked)
                Case "C"      '图片
                    drimg(g, CType(c, PictureBox).Image)
                Case "D"      '照片 目录+单元格+扩展名
                    ' Appending an empty string turns a missing folder into "", and Path.Combine
                    ' adds a separator when needed.
                    Dim pt As String = Path.Combine(c.AccessibleDescription & "", cel & c.AccessibleName)
                    If File.Exists(pt) Then
                        ' The image is disposed right after drawing, so the photo file is not held
                        ' open.
                        Dim im As Image = Image.FromFile(pt)
                        drimg(g, im)
                        im.Dispose()
                    End If
                Case "E"      '条形码
                    drimg(g, getsm(c.AccessibleDescription, cel))
                Case "F"      '二维码
                    drimg(g, getewm(cel))
            End Select
        Next
    End Sub

    '按格式串画文本：下划线(1) 背景(2) 对齐(3)，或工具栏的左中右
    Private Sub drawtex(ByVal g As Graphics, ByVal c As Control, ByVal s As String, ByVal fk As Boolean)
        Dim gs() As String = splitgs(c.AccessibleDescription)
        Dim ft As Font = c.Font
        If tftobe(gs(1)) Then ft = New Font(ft, ft.Style Or FontStyle.Underline)
        If tftobe(gs(2)) Then
            Dim bb As New SolidBrush(c.BackColor)
            g.FillRectangle(bb, zcrec1)
            bb.Dispose()
        End If
        Dim f As New StringFormat
        '工具栏的 左 中 右 存 ""、"C"、"R"
        If c.AccessibleDescription = "C" Or c.AccessibleDescription = "R" Then gs(3) = InStr("CR", c.AccessibleDescription)
        setdq(f, Val(gs(3)))
        Dim br As New SolidBrush(c.ForeColor)
        drawstr(g, s & "", ft, br, zcrec1, f)
        br.Dispose()
        If fk Then g.DrawRectangle(Pens.Black, zcrec1)
    End Sub

    '画文字：Mono 打印到打印机时文字的位置和大小都放大了 100/72，缩回来
    Private Sub drawstr(ByVal g As Graphics, ByVal s As String, ByVal ft As Font, ByVal br As Brush, ByVal rc As Rectangle, ByVal f As StringFormat)
        ' Saving and restoring the graphics state keeps the scale change from reaching later
        ' drawing.
        Dim st As GraphicsState = g.Save()
        If Not Type.GetType("Mono.Runtime") Is Nothing And Not pDocument.PrintController.IsPreview Then
            ' 0.72 reverses the 100/72 enlargement. The rectangle is scaled along with the text,
            ' and clipping is turned off for this case.
            g.ScaleTransform(0.72, 0.72)
            f.FormatFlags = f.FormatFlags Or StringFormatFlags.NoClip
        End If
        g.DrawString(s, ft, br, rc, f)
        g.Restore(st)
    End Sub

    Private Sub drimg(ByVal g As Graphics, ByVal im As Image)
        ' A missing image, such as one that failed to generate, is simply skipped.
        If Not im Is Nothing Then g.DrawImage(im, zcrec1)
    End Sub

    '对齐 0..8 = 左上 中上 右上 左中 中中 右中 左下 中下 右下
    Private Sub setdq(ByVal f As StringFormat, ByVal dq As Integer)
        Dim a() As StringAlignment = {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
        ' Out-of-range values fall back to 0, the top-left position.
        If dq > 8 Or dq < 0 Then dq = 0
        ' For example, dq 5 gives Far horizontally (5 Mod 3 = 2) and Center vertically (5 \ 3 =
        ' 1), which is right-middle.
        f.Alignment = a(dq Mod 3)
        f.LineAlignment = a(dq \ 3)
    End Sub
End Class
