' Sets up the paper and page layout for a card template, sizes the Panemb design panel to match,
' and lets the user drag new template objects onto that panel. loadpaper fills Compaper from the
' printer's paper list. setpaper (through Bupaok) or setpaper1 (through the page-setup dialog)
' writes size, orientation and margins into ps, re-enables Groymset and calls rulerh to redraw
' both rulers. Butymset_Click then divides the printable area into a grid of cards and sizes
' Panemb to one card. The drawing handlers share cour, dxlx and Rec: a tool button arms cour and
' picks dxlx, MouseDown anchors Rec, MouseMove stretches it, and MouseUp creates the control and
' clears cour.
Imports System.Drawing.Printing
Imports System.Xml.Linq
Imports System.ComponentModel
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Threading.WaitHandle
Imports FlexCell
Imports System.Data.OleDb
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws both ruler bitmaps from the size in Texw and Texh. It draws one tick per unit, a
    ''' longer tick every 5 units and a label every 10. The horizontal scale is the ruler width
    ''' divided by the paper width, and the vertical scale is the Panemb height divided by the paper
    ''' height. Each call builds new bitmaps and disposes the ones made by the previous call.
    ''' </summary>
    Private Sub rulerh()
        Dim ix As Double
        picRulerW.Width = Me.Panemb.Width
        picRulerH.Height = Me.Panemb.Height

        Dim PaperW, PaperH As Single
        PaperW = Val(Texw.Text)
        PaperH = Val(Texh.Text)
        ' In landscape the panel's width follows the entered height, so the two values swap before
        ' scaling.
        If Radhx.Checked = True Then
            PaperW = Val(Texh.Text)
            PaperH = Val(Texw.Text)
        End If

        '以像素 化算，
        Dim hh As Long, rate As Long


        ' hh and rate are Long, so the scale is rounded to whole pixels per unit: an 840-pixel
        ' ruler over 210 gives 4, and 850 over 210 (4.05) also gives 4. An empty or zero size
        ' makes the quotient infinite, and the conversion to Long then throws.
        hh = Me.picRulerW.Width / Val(PaperW)

        rate = Me.Panemb.Height / Val(PaperH)

        Dim PEN As Pen = New Pen(Color.Blue), font As Font = New Font("Arial", 7), Brush As SolidBrush = New SolidBrush(Color.Black)
        Dim xx1, xx2, xx3, xx4, xx5, xx6 As Single, w3, w1, yy1, yy2, yy3, yy4, yy5, yy6 As Single, h3, h1 As Single
        Dim MZ1 As SizeF
        Dim RecF As RectangleF = New RectangleF
        Dim newbmw, newbmh As Bitmap
        picTempw.Size = picRulerW.Size
        picTemph.Size = picRulerH.Size
        newbmw = New Bitmap(picRulerW.Width, picRulerW.Height)
        newbmh = New Bitmap(picRulerH.Width, picRulerH.Height)
        Dim gw As Graphics = Graphics.FromImage(newbmw), gh As Graphics = Graphics.FromImage(newbmh)


        ' Tick extents run down from the top edge and up from the bottom edge: major ticks cover a
        ' third of the height on each side, minor ticks a fifth. For example, a 30-pixel ruler
        ' gives major ticks over 0–10 and 20–30 and minor ticks over 0–6 and 24–30.
        w3 = picTempw.Height / 3
        w1 = picTempw.Height / 5
        xx1 = 0
        xx2 = w3
        xx4 = w3 * 2
        xx5 = picTempw.Height
        xx3 = w1
        xx6 = w1 * 4
        '===================================
        h3 = picTemph.Width / 3
        h1 = picTemph.Width / 5
        yy1 = 0
        yy2 = h3
        yy4 = h3 * 2
        yy5 = picTemph.Width
        yy3 = h1
        yy6 = h1 * 4
        '=====================================
        Dim yyb, xxb As Single

        ' The bound is inclusive, so a width of 210 draws 211 ticks at x = 0, hh, 2·hh and so on.
        For ix = 0 To Val(PaperW)
            xxb = ix * hh
            If ix Mod 5 = 0 Then
                gw.DrawLine(PEN, xxb, xx1, xxb, xx2)
                gw.DrawLine(PEN, xxb, xx4, xxb, xx5)
            Else
                gw.DrawLine(PEN, xxb, xx1, xxb, xx3)
                gw.DrawLine(PEN, xxb, xx6, xxb, xx5)
            End If
            ' Ticks 0, 10 and 20 are labelled 0, 1 and 2. Label 0 starts at its tick so that it
            ' stays inside the left edge; every other label is centred on its tick.
            If ix Mod 10 = 0 Then
                MZ1 = gw.MeasureString(ix / 10, font) '测量文本 
                If (ix = 0) Then
                    RecF = New RectangleF(xxb, ((Me.picTempw.Height) - font.Height) / 2, MZ1.Width, MZ1.Height)
                    gw.DrawString(ix / 10, font, Brush, RecF)
                Else
                    RecF = New RectangleF(xxb - MZ1.Width / 2, ((Me.picTempw.Height) - font.Height) / 2, MZ1.Width, MZ1.Height)
                    gw.DrawString(ix / 10, font, Brush, RecF)
                End If

            End If

        Next
        ' Disposing the previous bitmap before teigw takes the new one keeps repeated redraws from
        ' piling up images.
        If Not teigw Is Nothing Then teigw.Dispose()
        teigw = newbmw
        Me.picRulerW.Image = teigw


        For ix = 0 To Val(PaperH)
            yyb = ix * rate
            If ix Mod 5 = 0 Then
                gh.DrawLine(PEN, yy1, yyb, yy2, yyb)
                gh.DrawLine(PEN, yy4, yyb, yy5, yyb)
            Else
                gh.DrawLine(PEN, yy1, yyb, yy3, yyb)
                gh.DrawLine(PEN, yy6, yyb, yy5, yyb)

            End If
            If ix Mod 10 = 0 Then
                MZ1 = gh.MeasureString(ix / 10, font) '测量文本 
                If (ix = 0) Then
                    ' Vertical labels are centred across the ruler. Label 0 starts at its tick
                    ' rather than centred on it, so it stays below the top edge.
                    RecF = New RectangleF((Me.picTemph.Width - font.Height) / 2, yyb, MZ1.Width, MZ1.Height)
                    gh.DrawString(ix / 10, font, Brush, RecF)
                Else
                    RecF = New RectangleF((Me.picTemph.Width - MZ1.Width) / 2, yyb - MZ1.Height / 2, MZ1.Width, MZ1.Height)
                    gh.DrawString(ix / 10, font, Brush, RecF)

                End If
            End If

        Next
        If Not teigh Is Nothing Then teigh.Dispose()
        teigh = newbmh
        Me.picRulerH.Image = teigh
        ' Only the drawing objects are released here; the two bitmaps stay alive because the
        ' rulers now display them.
        gw.Dispose() : gh.Dispose() : PEN.Dispose() : font.Dispose() : Brush.Dispose()

    End Sub


    ''' <summary>
    ''' Runs only when a printer is installed and ps.PrinterSettings is valid. The loop overwrites
    ''' myPaperSize on each pass, so ps gets the last size the printer lists, set to portrait.
    ''' pDocument then takes ps as its default page settings and uses the same printer.
    ''' </summary>
    Private Sub pinset()

        If PrinterSettings.InstalledPrinters.Count > 0 Then
            If ps.PrinterSettings.IsValid Then

                For Each thisPaperSize As PaperSize In ps.PrinterSettings.PaperSizes
                    myPaperSize = thisPaperSize
                Next

                ps.PaperSize = myPaperSize
                ps.Landscape = False

                pDocument.DefaultPageSettings = ps
                pDocument.PrinterSettings.PrinterName = ps.PrinterSettings.PrinterName
            End If
        End If
    End Sub

    ''' <summary>
    ''' With no printer installed it shows a "printer not found" message and returns before the
    ''' preview opens.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If PrinterSettings.InstalledPrinters.Count <= 0 Then
            MessageBox.Show("没找到打印机")
            Exit Sub
        End If

        PrintPreviewDialog1.Document = pDocument
        PrintPreviewDialog1.ShowDialog()

    End Sub


    ''' <summary>
    ''' Groymset is disabled on every change of Radzx, checked or not. setpaper and setpaper1 turn
    ''' it back on, so the layout group stays off until the paper is confirmed.
    ''' </summary>
    Private Sub Radzx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radzx.CheckedChanged
        If Me.Radzx.Checked = True Then
            PictureBox1.BackgroundImage = My.Resources.zxpaper

        End If
        Me.Groymset.Enabled = False
    End Sub


    Private Sub Radhx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radhx.CheckedChanged
        If Me.Radhx.Checked = True Then
            PictureBox1.BackgroundImage = My.Resources.hxpaper
        End If
    End Sub

    ''' <summary>
    ''' The combo needs a selection unless Chezdypa (custom size) is checked.
    ''' </summary>
    Private Sub Bupaok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bupaok.Click
        If Chezdypa.Checked = False Then
            If Compaper.SelectedIndex < 0 Then
                MsgBox("请选择纸张")
                Exit Sub
            End If
        End If
        setpaper()
    End Sub

    '加载纸张
    Public Sub loadpaper()
        ' Compaper's items follow the order of ps.PrinterSettings.PaperSizes, so setpaper can use
        ' the combo index directly in that collection. a4int ends up holding the index of the last
        ' A4 entry, if the list has one.
        Try
            Compaper.Items.Clear()
            Dim i As Integer = 0
            Dim ps3 As PaperSize
            ' An exception while reading the printer's paper sizes is shown, and the fields are
            ' not made read-only.
            For Each ps3 In ps.PrinterSettings.PaperSizes
                Compaper.Items.Add(ps3.PaperName)
                If ps3.Kind = System.Drawing.Printing.PaperKind.A4 Then
                    a4int = i '加载纸张时默认为A4
                End If
                i = i + 1
            Next
            Texw.ReadOnly = True
            Texh.ReadOnly = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    '自定义纸张
    Public Sub setpaper1()

        ' Shows PageSetupDialog1 on PrintDocument1 and copies the resulting size, orientation and
        ' margins into ps, Radhx, the margin boxes and the size boxes. cm converts hundredths of
        ' an inch to millimetres, so 827 × 0.254 ≈ 210. The clone ps9 is taken before the margins
        ' are scaled, and it is restored on cancel.
        Dim s As Size

        Dim ps9 As PageSettings, dr As DialogResult
        Dim cm, sjmm As Single
        cm = 0.254
        sjmm = 2.54
        ps9 = PrintDocument1.DefaultPageSettings.Clone()

        ' While newpsetpa is False, the current margins are multiplied by sjmm before the dialog
        ' shows them. Mono's dialog shows hundredths of an inch in millimetres itself.
        If newpsetpa = False And Type.GetType("Mono.Runtime") Is Nothing Then
            Dim dsf As PageSettings = PrintDocument1.DefaultPageSettings

            dsf.Margins.Top = dsf.Margins.Top * sjmm
            dsf.Margins.Bottom = dsf.Margins.Bottom * sjmm
            dsf.Margins.Left = dsf.Margins.Left * sjmm
            dsf.Margins.Right = dsf.Margins.Right * sjmm
        End If
        PageSetupDialog1.Document = PrintDocument1
        PageSetupDialog1.AllowMargins = True '是否允许自定义边界
        PageSetupDialog1.PageSettings = PrintDocument1.DefaultPageSettings
        dr = PageSetupDialog1.ShowDialog() '显示页面设置窗口
        If dr = Windows.Forms.DialogResult.OK Then
            ps = PageSetupDialog1.PageSettings
        Else
            PrintDocument1.DefaultPageSettings = ps9
            ps = ps9
        End If
        ' Panemb is sized straight from the paper size in hundredths of an inch, for example 827 ×
        ' 1169 for A4.
        s = New Size(ps.PaperSize.Width, ps.PaperSize.Height)
        ' Changing Radhx.Checked here raises its CheckedChanged handler, which swaps the preview
        ' picture.
        Radhx.Checked = ps.Landscape
        ' For example, 100 hundredths of an inch becomes 25.4 mm. Assigning a value outside a
        ' NumericUpDown's Minimum–Maximum range throws.
        NUpleft.Value = (ps.Margins.Left * cm)
        NUpright.Value = (ps.Margins.Right * cm)
        NUptop.Value = (ps.Margins.Top * cm)
        NUpbutm.Value = ps.Margins.Bottom * cm
        Texh.Text = ps.PaperSize.Height * cm
        Texw.Text = ps.PaperSize.Width * cm
        Panemb.Size = s
        Groymset.Enabled = True
        ' rulerh reads Texw and Texh, so it must run after they have been filled.
        rulerh()
    End Sub

    ''' <summary>
    ''' Applies the typed size, the orientation and either the listed or the custom paper to ps. It
    ''' then converts the margin boxes back to hundredths of an inch, re-enables Groymset and
    ''' redraws the rulers. Any exception is shown in a message box, and the remaining steps are
    ''' skipped.
    ''' </summary>
    Public Sub setpaper()
        Dim cht, cwd As Single
        Dim cm As Single = 0.254
        Try

            ' h and w are four times the typed size (bmzoom is fixed at 1), so 210 × 297 gives w =
            ' 840 and h = 1188. pw and ph keep the raw values, which Panemb_MouseMove uses to
            ' convert pixels back.
            bmzoom = 1
            h = Val(Texh.Text) * 4 * bmzoom
            w = Val(Texw.Text) * 4 * bmzoom
            ph = Val(Texh.Text)
            pw = Val(Texw.Text)
            ' In landscape, s1 makes the panel Texh-based in width and Texw-based in height.
            Dim s1 As New Size(h, w)
            Dim s2 As New Size(w, h)
            If Radhx.Checked = True Then
                Me.Panemb.Size = s1
                cht = ph
                cwd = pw
            Else
                Me.Panemb.Size = s2
                cht = ph
                cwd = pw
            End If
            ps.Landscape = Radhx.Checked
            ' For a listed paper, the combo index selects the matching entry in PaperSizes. With
            ' no selection it falls back to a4int.
            If Chezdypa.Checked = False Then
                If Compaper.SelectedIndex < 0 Then
                    Compaper.SelectedIndex = a4int '选择了默认A4
                End If
                ps.PaperSize = ps.PrinterSettings.PaperSizes(Compaper.SelectedIndex)
                ps.Landscape = Radhx.Checked
            Else
                If cht < 290 Or cht > 310 Then
                    ' Custom size in hundredths of an inch, the unit PaperSize uses: mm * mmti, so
                    ' 210 mm gives 826.77, stored as 827. When the height is between 290 and 310
                    ' mm, ps.PaperSize is left unchanged.
                    myPaperSize = New PaperSize("自定义", cwd * mmti, cht * mmti)
                    ps.PaperSize = myPaperSize
                End If

            End If
            ' The label names the cards-per-page order, vertical then horizontal for landscape and
            ' the reverse for portrait.
            If ps.Landscape = True Then
                Me.Label5.Text = " 一页证数(竖横)"
            Else : Me.Label5.Text = " 一页证数(横竖)"
            End If

            ' Reverses setpaper1's conversion: dividing millimetres by 0.254 gives hundredths of
            ' an inch, so 25.4 becomes 100. Margins are whole numbers, so the result is rounded.
            ps.Margins.Left = Convert.ToSingle(NUpleft.Value) / cm
            ps.Margins.Right = Convert.ToSingle(NUpright.Value) / cm
            ps.Margins.Top = Convert.ToSingle(NUptop.Value) / cm
            ps.Margins.Bottom = Convert.ToSingle(NUpbutm.Value) / cm
            Groymset.Enabled = True
            rulerh() '调用标尺绘制函数

            ' With ymfs False, the next Butymset_Click works out the card size from the page
            ' instead of reading Texcaw and Texcah.
            ymfs = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sizes Panemb to one card. It either splits the printable area into hcot columns and scot
    ''' rows with the NUhjg and NUsjg gaps, or, when ymfs is True, uses the size typed in Texcaw and
    ''' Texcah. Label17's colour and text and ymfs are saved first and written back after tooltf, so
    ''' any change tooltf makes to them is not kept.
    ''' </summary>
    Private Sub Butymset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butymset.Click
        Dim cm As Single = 0.254
        hcot = Convert.ToInt32(NUhcot.Value)
        scot = Convert.ToInt32(NUscot.Value)
        Dim hjg, sjg As Int32
        ' The gaps are converted from millimetres to hundredths of an inch; since hjg and sjg are
        ' Int32, the result is rounded, so 10 mm becomes 39.
        hjg = Convert.ToSingle(NUhjg.Value) / cm
        sjg = Convert.ToSingle(NUsjg.Value) / cm
        Dim clcol As Color = Label17.ForeColor
        Dim ssr As String = Label17.Text
        Dim ym As Boolean = ymfs
        If ymfs = False Then
            ' For example, a width of 827 with margins of 100 and 100, hcot = 2 and a 39 gap gives
            ' (827 − 200 − 39) / 2 = 294 per card.
            kzw = ((ps.PaperSize.Width - ps.Margins.Left - ps.Margins.Right - (hcot - 1) * hjg)) / hcot
            kzh = ((ps.PaperSize.Height - ps.Margins.Top - ps.Margins.Bottom - (scot - 1) * sjg)) / scot
            Dim h As Single = 0
            ' ps.PaperSize is read unrotated, so in landscape the card width and height are
            ' swapped to match the turned page.
            If ps.Landscape = True Then
                h = kzw
                kzw = kzh
                kzh = h
                Me.Label5.Text = " 一页证数(竖横)"
            Else : Me.Label5.Text = " 一页证数(横竖)"
            End If

            Dim s As New Size(kzw, kzh)
            Me.Texcaw.Text = xstommX(kzw)
            Me.Texcah.Text = xstommY(kzh)
            Me.Panemb.Size = s
        Else
            ' Each typed card dimension must be at least 10 and no larger than the matching paper
            ' size. Otherwise a "card size too large or too small" message appears and nothing
            ' changes.
            If Val(Texcaw.Text) < 10 Or Val(Texcaw.Text) > Val(Texw.Text) Then
                MsgBox("证书尺寸太大或太少")
                Exit Sub
            End If
            If Val(Texcah.Text) < 10 Or Val(Texcah.Text) > Val(Texh.Text) Then
                MsgBox("证书尺寸太大或太少")
                Exit Sub
            End If

            kzw = mmtoxsX(Texcaw.Text)
            kzh = mmtoxsY(Texcah.Text)

            Dim s1 As New Size(kzw, kzh)
            Me.Panemb.Size = s1
        End If
        ' The caption shows the total number of cards per page, so 2 columns by 4 rows gives 8.
        Me.Groymset.Text = "页面布局 每页卡证 [" & hcot * scot & "]个"

        tooltf(True)
        Me.Label17.ForeColor = clcol
        Me.Label17.Text = ssr
        ymfs = ym
    End Sub


    ''' <summary>
    ''' The end-of-page message appears only for a real print job, not for a preview.
    ''' </summary>
    Private Sub pd_endPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        If pDocument.PrintController.IsPreview = False Then
            MsgBox("本页打印结束")
        End If

    End Sub
    ''' <summary>
    ''' sfdy becomes True only when a real print job starts; a preview leaves it as it is.
    ''' </summary>
    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        If pDocument.PrintController.IsPreview = False Then
            sfdy = True
        End If


    End Sub


    ''' <summary>
    ''' Tracks the pointer over Panemb. It moves the ruler guides Law and Lah, shows the position in
    ''' paper units and stretches Rec while drawing. While Groymset is disabled, it attaches a
    ''' tooltip listing the template-making steps.
    ''' </summary>
    Private Sub Panemb_MouseMove(sender As Object, e As MouseEventArgs) Handles Panemb.MouseMove
        Dim pos4, pos3 As Point, Atit As String = "模板制作操骤：" & vbCrLf & _
                                                                             "1.请先打开Excel数据表，点击工具栏上的第一个打开按钮。" & vbCrLf & _
                                                          "2.进行 纸张 设置，并点[确定]按钮(左侧面板第一部分)" & vbCrLf & _
                                                          "3.进行 页面 设置，并点[确定]按钮(左侧面板第二部分)" & vbCrLf & _
                                                          "4.添加对象，如填充文本等对象(左侧面板第四部分)。" & vbCrLf & _
                                                         "详细操作见帮助，可在帮助菜单中打开帮助。"
        ' Each guide position adds the ruler thickness to the panel coordinate; a guide moves only
        ' once the pointer is past that thickness.
        pos4 = New Point(e.X + Me.picRulerH.Width, 0)
        pos3 = New Point(0, e.Y + Me.picRulerW.Height)
        If e.X > Me.picRulerH.Width Then
            Me.Law.Location = pos4
        End If
        If e.Y > Me.picRulerW.Height Then
            Me.Lah.Location = pos3
        End If
        ' Uses the values set by setpaper: with w = 840 and pw = 210, x = 420 shows 105. Int
        ' rounds down.
        Me.Lamous.Text = Int(e.X / w * pw) & "," & Int(e.Y / h * ph)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If cour = True Then
                ' Rec grows from the corner that Panemb_MouseDown anchored.
                Me.Rec.Height = e.Y - Me.Rec.Top
                Me.Rec.Width = e.X - Me.Rec.Left
            End If
        End If
        If Groymset.Enabled = False Then


            Me.ToolTip1.SetToolTip(Me.Panemb, Atit)
        End If
    End Sub

    Private Sub Button2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        lx = e.X : ly = e.Y

    End Sub
    ''' <summary>
    ''' Arms drawing mode for a fixed-text box: dxlx 1, a cross cursor and cour True. The next press
    ''' and release on Panemb then create the box.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Me.Panemb.Cursor = Cursors.Cross
        Me.TabPage5.Cursor = Cursors.Cross
        cour = True
        dxlx = 1
    End Sub

    Private Sub Button3_MouseDown(sender As Object, e As MouseEventArgs)

    End Sub

    ''' <summary>
    ''' When cour is set, hides Rec and creates the control chosen by dxlx at Rec's position and
    ''' size. Type 1 is a TextBox, 2 is a Label, and 3 to 6 are PictureBoxes loaded from the
    ''' application folder. Every new control gets a Tag and the shared downbut, movebut and
    ''' norecbut handlers. Clearing cour at the end means one drag creates one control.
    ''' </summary>
    Private Sub Panemb_MouseUp(sender As Object, e As MouseEventArgs) Handles Panemb.MouseUp

        If cour = True Then
            Me.Rec.Visible = False
            Me.Panemb.Cursor = Cursors.Default
            Me.TabPage5.Cursor = Cursors.Default
            Dim fon As Font = New Font("宋体", 14), fons As Font = New Font("宋体", 22)
            If dxlx = 1 Then
                Dim txcj As TextBox = New TextBox()
                txcj.Text = "固定文本"
                txcj.Font = fon
                txcj.BorderStyle = BorderStyle.FixedSingle
                txcj.TextAlign = HorizontalAlignment.Left
                txcj.Multiline = True
                ' Rec was anchored from Panemb's own mouse coordinates, so copying Rec's bounds
                ' after adding the control to Panemb puts it where the drag began.
                Me.Panemb.Controls.Add(txcj)

                txcj.Left = Rec.Left
                txcj.Top = Rec.Top
                txcj.Size = Rec.Size
                txcj.Tag = "A"
                txcj.AccessibleDescription = ",F,F,0"
                AddHandler txcj.MouseDown, AddressOf downbut
                AddHandler txcj.MouseMove, AddressOf movebut
                AddHandler txcj.Move, AddressOf norecbut
            End If
            If dxlx = 2 Then
                Dim txcj As Label = New Label
                txcj.ContextMenuStrip = ConMen
                txcj.AutoSize = False
                txcj.BorderStyle = BorderStyle.FixedSingle
                txcj.Text = "填充文本"
                txcj.Font = fon
                txcj.BackColor = Color.Gainsboro
                txcj.AccessibleName = "-1"
                txcj.AccessibleDescription = ",F,F,0"
                Me.Panemb.Controls.Add(txcj)

                txcj.Left = Rec.Left
                txcj.Top = Rec.Top
                txcj.Size = Rec.Size
                txcj.Tag = "B001"
                AddHandler txcj.MouseDown, AddressOf downbut
                AddHandler txcj.MouseMove, AddressOf movebut
                AddHandler txcj.Move, AddressOf norecbut
                ' Most types switch TabControl4 to their own tab: 0 for this one, 2 for type 3, 1
                ' for type 4 and 3 for type 5.
                TabControl4.SelectedIndex = 0
            End If
            If dxlx = 3 Then
                Dim pc As PictureBox = New PictureBox
                pc.Font = fon
                pc.BorderStyle = BorderStyle.FixedSingle
                Me.Panemb.Controls.Add(pc)
                pc.Left = Rec.Left
                pc.Top = Rec.Top
                pc.Size = Rec.Size
                pc.Tag = "C"
                ' A missing file makes Image.FromFile throw. The PictureBox is already on Panemb
                ' by then, and the rest of the handler, including clearing cour, does not run.
                pc.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "tp.jpg"))
                pc.AccessibleDescription = IO.Path.Combine(Application.StartupPath, "tp.jpg")
                pc.SizeMode = PictureBoxSizeMode.StretchImage
                AddHandler pc.MouseDown, AddressOf downbut
                AddHandler pc.MouseMove, AddressOf movebut
                AddHandler pc.Move, AddressOf norecbut
                TabControl4.SelectedIndex = 2
            End If

            If dxlx = 4 Then
                Dim pc As PictureBox = New PictureBox
                pc.Font = fon
                pc.BorderStyle = BorderStyle.FixedSingle
                Me.Panemb.Controls.Add(pc)
                pc.Left = Rec.Left
                pc.Top = Rec.Top
                pc.Size = Rec.Size
                pc.Tag = "D001"
                pc.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "ph.jpg"))
                pc.SizeMode = PictureBoxSizeMode.StretchImage
                AddHandler pc.MouseDown, AddressOf downbut
                AddHandler pc.MouseMove, AddressOf movebut
                AddHandler pc.Move, AddressOf norecbut
                TabControl4.SelectedIndex = 1
            End If
            If dxlx = 5 Then
                Dim pc As PictureBox = New PictureBox
                Me.Panemb.Controls.Add(pc)
                pc.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "tscode.jpg"))
                pc.BorderStyle = BorderStyle.FixedSingle
                pc.ContextMenuStrip = ConMen
                pc.AccessibleName = "-1"
                pc.AccessibleDescription = "5,2,1,1, "
                pc.Left = Rec.Left
                pc.Top = Rec.Top
                pc.Size = Rec.Size
                pc.Tag = "E001"
                AddHandler pc.MouseDown, AddressOf downbut
                AddHandler pc.MouseMove, AddressOf movebut
                AddHandler pc.Move, AddressOf norecbut
                TabControl4.SelectedIndex = 3
            End If
            If dxlx = 6 Then
                Dim pc As PictureBox = New PictureBox
                Me.Panemb.Controls.Add(pc)
                pc.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "ercode.jpg"))
                pc.SizeMode = PictureBoxSizeMode.StretchImage
                pc.ContextMenuStrip = ConMen
                pc.Left = Rec.Left
                pc.Top = Rec.Top
                pc.Size = Rec.Size
                pc.Tag = "F001"
                AddHandler pc.MouseDown, AddressOf downbut
                AddHandler pc.MouseMove, AddressOf movebut
                AddHandler pc.Move, AddressOf norecbut
            End If

            ' After every drawn object, copydx, pmoa and the paste menu item are reset.
            cour = False

            copydx = Nothing
            pmoa = 0
            PastMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' When drawing is armed, the press point becomes Rec's top-left corner. A right press also
    ''' records the point in pux and puy.
    ''' </summary>
    Private Sub Panemb_MouseDown(sender As Object, e As MouseEventArgs) Handles Panemb.MouseDown
        If cour = True Then
            Me.Rec.Visible = True
            Me.Rec.Left = e.X
            Me.Rec.Top = e.Y
        End If
        If e.Button = Windows.Forms.MouseButtons.Right Then
            pux = e.X
            puy = e.Y

        End If
    End Sub

    Sub clickbut(sender As Object, e As EventArgs)
        If TypeOf (ACrol) Is ComboBox Then
            Dim DrContext As Object = CType(sender, ComboBox)
        End If
    End Sub
End Class
