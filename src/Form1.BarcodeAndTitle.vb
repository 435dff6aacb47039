' Turns grid cell values and the settings controls on Form1 into barcode images and two preview
' strings, bt and yj. Barcode settings travel as one comma-separated string. settsm writes it from
' the controls into ACrol.AccessibleDescription, addtsm loads one back into the controls, and
' getsm parses it to set up BarcodeControl1 and render an Image. dipimg renders the selected grid
' cell into the ACrol picture box using that string. The handlers for type, display, title and the
' two check boxes run settsm then dipimg, each skipped while donclik is set. Other handlers
' rebuild the bt and yj previews, enable or disable input groups, and fill width and height from a
' paper size.
Imports FlexCell
Imports Cobainsoft.Windows.Forms
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Function getsm(ByVal infstr As String, ByVal tex As String) As Image

        If infstr <> "" Then
            Dim subs As String() = infstr.Split(",")
            Dim dtype As Integer = 5, dreadable As Integer = 0
            Dim dnumvis As Integer = 1, dproportional As Integer = 1, drightstr As String = ""

            ' Val reads a non-numeric field as 0, so a bad type field selects Code39.
            If subs.Length > 0 Then dtype = Val(subs(0))
            If subs.Length > 1 Then dreadable = Val(subs(1))
            If subs.Length > 2 Then dnumvis = Val(subs(2))
            If subs.Length > 3 Then dproportional = Val(subs(3))
            If subs.Length > 4 Then drightstr = subs(4)

            Dim m As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim resolution As Integer = 1 '分辨率
            Dim dquality As Integer = 60
            Try


                BarcodeControl1.Data = tex
                BarcodeControl1.BarcodeType = GetBarcodeType(dtype)
                ' The flags must equal 1 exactly; any other number, such as 2, turns the option
                ' off.
                BarcodeControl1.ShowCode39StartStop = dnumvis = 1
                BarcodeControl1.StretchText = dproportional = 1
                BarcodeControl1.TextPosition = GetTextPosition(dreadable)
                BarcodeControl1.CopyRight = drightstr

                BarcodeControl1.MakeImage(ImageFormat.Png, resolution, dquality, True, False, Nothing, m)
                ' The stream is rewound so that Image.FromStream reads the PNG from its first
                ' byte.
                m.Position = 0

                ' m stays open because an Image loaded with Image.FromStream keeps reading its
                ' stream for as long as the image is in use.
                getsm = Image.FromStream(m)

            Catch ex As Exception

                getsm = Nothing

            End Try
        End If

    End Function

    
    ''' <summary>
    ''' Packs the controls into the format getsm parses: type index, comDataShow index, chexh,
    ''' chedq, then the title. The result is also stored in ACrol.AccessibleDescription, where
    ''' dipimg reads it. While donclik is set nothing is built and Nothing is returned. An exception
    ''' returns "5,0,1,1, ", whose title is a single space.
    ''' </summary>
    Private Function settsm() As String
        Dim rs As String
        Try


            If Not donclik Then
                Dim ctypeindx As Integer = comType.SelectedIndex, cshowindx As Integer = comDataShow.SelectedIndex
                Dim csrea As Integer = IIf(chexh.Checked, 1, 0), cdzbl As Integer = IIf(chedq.Checked, 1, 0)
                Dim clftex As String = txtTitle.Text

                ' With no type selected, index 5 (Standard2of5) is used. An unselected comDataShow
                ' stays -1.
                If ctypeindx = -1 Then ctypeindx = 5

                ' Example: type 13, display 2, chexh checked, chedq clear and title "ABC" give
                ' "13,2,1,0,ABC".
                rs = ctypeindx & "," & cshowindx & "," & csrea & "," & cdzbl & "," + clftex
                ACrol.AccessibleDescription = rs
                Return rs
            End If
        Catch ex As Exception
            Return "5,0,1,1, "
        End Try
    End Function

    ''' <summary>
    ''' Redraws ACrol from the grid cell at r in the column dxindex returns for ACrol.Tag, using the
    ''' string settsm last stored. Any exception, including a failed cast to PictureBox, is ignored.
    ''' </summary>
    Private Sub dipimg()
        Try


            If Not donclik Then

                Dim Acrols As PictureBox = CType(ACrol, PictureBox)
                Dim dxcol As Integer = dxindex(ACrol.Tag)

                If dxcol >= 0 Then
                    ' Combsetdat items sit one below grid columns. Column 1 selects item 0, and
                    ' column 0 gives -1, which clears the selection.
                    Combsetdat.SelectedIndex = dxcol - 1
                    ' The old image is disposed only after the new one is assigned, so the box
                    ' never shows a disposed image. If getsm returns Nothing, the box is left
                    ' empty.
                    Dim old As Image = Acrols.Image
                    Acrols.Image = getsm(ACrol.AccessibleDescription, Grid1.Cell(r, dxcol).Text)
                    If Not old Is Nothing Then old.Dispose()
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads a string in settsm's format back into the controls. Each assignment can raise that
    ''' control's change handler, which rebuilds the string and the image unless donclik is set. The
    ''' first two fields must be valid item indexes, or the assignment throws.
    ''' </summary>
    Private Sub addtsm(ByVal s As String)
        Dim subs As String() = s.Split(",")

        If subs.Length > 0 Then comType.SelectedIndex = Val(subs(0))

        If subs.Length > 1 Then comDataShow.SelectedIndex = Val(subs(1))

        If subs.Length > 2 Then chexh.Checked = Val(subs(2)) = 1
        If subs.Length > 3 Then chedq.Checked = Val(subs(3)) = 1

        If subs.Length > 4 Then txtTitle.Text = subs(4)

    End Sub

#Region "功能方法"


    ''' <summary>
    ''' 0, 1 and 2 map to None, Top and Bottom. Any other value, including -1 from an unselected
    ''' list, returns the Bottom preset.
    ''' </summary>
    Private Function GetTextPosition(ByVal x As Integer) As BarcodeTextPosition
        GetTextPosition = BarcodeTextPosition.Bottom
        Select Case x
            Case 0
                Return BarcodeTextPosition.None
            Case 1
                Return BarcodeTextPosition.Top
            Case 2
                Return BarcodeTextPosition.Bottom
        End Select
    End Function

    ''' <summary>
    ''' List index i holds the name for GetBarcodeType(i), so a selected index can be stored and
    ''' parsed as it stands. Names repeat because 12, 15 and 27 give the same types as 0, 1 and 2.
    ''' </summary>
    Private Sub addbt()
        comType.Items.Clear()
        For i As Integer = 0 To 32
            comType.Items.Add(GetBarcodeType(i).ToString)
        Next

    End Sub


    ''' <summary>
    ''' Any index outside 0 to 32 returns the MSI preset.
    ''' </summary>
    Private Function GetBarcodeType(ByVal x As Integer) As BarcodeType
        GetBarcodeType = BarcodeType.MSI

        Select Case x
            Case 0
                Return BarcodeType.Code39
            Case 1
                Return BarcodeType.Code128
            Case 2
                Return BarcodeType.Codabar
            Case 3
                Return BarcodeType.MSI
            Case 4
                Return BarcodeType.Plessey
            Case 5
                Return BarcodeType.Standard2of5
            Case 6
                Return BarcodeType.Code11
            Case 7
                Return BarcodeType.Interleaved2of5
            Case 8
                Return BarcodeType.IATA
            Case 9
                Return BarcodeType.Telepen
            Case 10
                Return BarcodeType.FIM
            Case 11
                Return BarcodeType.Pharmacode
            Case 12
                Return BarcodeType.Code39
            Case 13
                Return BarcodeType.EAN13
            Case 14
                Return BarcodeType.EAN8
            Case 15
                Return BarcodeType.Code128
            Case 16
                Return BarcodeType.UPCA
            Case 17
                Return BarcodeType.UPCE
            Case 18
                Return BarcodeType.ISBN
            Case 19
                Return BarcodeType.JAN
            Case 20
                Return BarcodeType.ITF14
            Case 21
                Return BarcodeType.ITF6
            Case 22
                Return BarcodeType.ITF10
            Case 23
                Return BarcodeType.ITF12
            Case 24
                Return BarcodeType.m7Digital
            Case 25
                Return BarcodeType.m4State2of5
            Case 26
                Return BarcodeType.Code83
            Case 27
                Return BarcodeType.Codabar
            Case 28
                Return BarcodeType.EAN99
            Case 29
                Return BarcodeType.Code94
            Case 30
                Return BarcodeType.Code118
            Case 31
                Return BarcodeType.MSI10
            Case 32
                Return BarcodeType.MSI11
        End Select

    End Function

    ''' <summary>
    ''' Joins the Textbt text, the cell in row n at the column chosen in Combt (column 0 if none is
    ''' chosen) and the Textbt1 text. Example: "No.", "A12" and "#" give "No.A12#". getyj builds its
    ''' string the same way from its own three controls.
    ''' </summary>
    Public Function getbt(ByVal n As Integer)
        Dim colum As Integer = Combt.SelectedIndex
        If colum < 0 Then colum = 0
        Return Textbt.Text + Grid1.Cell(n, colum).Text + Textbt1.Text
    End Function

    Public Function getyj(ByVal n As Integer)
        Dim colum As Integer = Comyj.SelectedIndex

        If colum < 0 Then colum = 0

        Return Textyj.Text + Grid1.Cell(n, colum).Text + Textyj1.Text
    End Function
#End Region

    ''' <summary>
    ''' Each of the three bt inputs recomputes the string for r and shows it in Labbtsl, and the yj
    ''' handlers below do the same for Labyjsl.
    ''' </summary>
    Private Sub Textbt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Textbt.TextChanged
        ybtstr = getbt(r)
        ' 上一条会改标题
        Labbtsl.Text = ybtstr

    End Sub

    Private Sub Textbt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Textbt1.TextChanged
        ybtstr = getbt(r)

        Labbtsl.Text = ybtstr
    End Sub

    Private Sub Combt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combt.SelectedIndexChanged
        ybtstr = getbt(r)
        Labbtsl.Text = ybtstr
    End Sub


    Private Sub Textyj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Textyj.TextChanged
        yyjstr = getyj(r)
        Labyjsl.Text = yyjstr

    End Sub


    Private Sub Textyj1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Textyj1.TextChanged
        yyjstr = getyj(r)
        Labyjsl.Text = yyjstr
    End Sub

    Private Sub Comyj_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Comyj.SelectedIndexChanged
        yyjstr = getyj(r)
        Labyjsl.Text = yyjstr
    End Sub


    Private Sub Chebt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chebt.CheckedChanged
        btenben(Chebt.Checked)
    End Sub

    Private Sub Cheyj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cheyj.CheckedChanged
        yjenben(Cheyj.Checked)

    End Sub

    ''' <summary>
    ''' Enables or disables the bt inputs and their two labels as one group; yjenben does the same
    ''' for the yj group.
    ''' </summary>
    Public Sub btenben(ByVal b As Boolean)

        Textbt.Enabled = b
        Textbt1.Enabled = b
        Combt.Enabled = b
        Labbtad.Enabled = b
        Labbtad1.Enabled = b

    End Sub

    Public Sub yjenben(ByVal b As Boolean)
        Textyj.Enabled = b
        Textyj1.Enabled = b
        Comyj.Enabled = b
        Labyjad.Enabled = b
        Labyjad1.Enabled = b

    End Sub

    ''' <summary>
    ''' On OK, the font goes to ybtfont and the chosen colour to btr. Cancelling leaves both
    ''' unchanged.
    ''' </summary>
    Private Sub Bubtft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bubtft.Click
        Dim fontd As New FontDialog
        fontd.ShowColor = True
        If fontd.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ybtfont = fontd.Font
            btr.Color = fontd.Color
        End If
    End Sub

#Region "条码方法"

    Private Sub zjjtsm_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zjjtsm.ButtonClick
    End Sub

#End Region

    ''' <summary>
    ''' Any edit to width, height or one of the four margins disables Groymset.
    ''' </summary>
    Private Sub Texw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Texw.TextChanged
        Groymset.Enabled = False
    End Sub


    Private Sub Texh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Texh.TextChanged
        Groymset.Enabled = False
    End Sub


    Private Sub NUpleft_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUpleft.ValueChanged
        Groymset.Enabled = False
    End Sub


    Private Sub NUpright_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUpright.ValueChanged
        Groymset.Enabled = False
    End Sub


    Private Sub NUptop_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUptop.ValueChanged
        Groymset.Enabled = False
    End Sub


    Private Sub NUpbutm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUpbutm.ValueChanged
        Groymset.Enabled = False
    End Sub


    ''' <summary>
    ''' settsm must run before dipimg, because dipimg renders from the string that settsm writes
    ''' into ACrol.AccessibleDescription.
    ''' </summary>
    Private Sub comType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comType.SelectedIndexChanged
        If Not donclik Then
            settsm()
            dipimg()

        End If

    End Sub

    Private Sub comDataShow_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comDataShow.SelectedIndexChanged

        If Not donclik Then

            settsm()

            dipimg()

        End If

    End Sub

    Private Sub Combsetdat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combsetdat.SelectedIndexChanged
    End Sub



    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged
        If Not donclik Then

            settsm()

            dipimg()

        End If
    End Sub


    Private Sub chexh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chexh.CheckedChanged
        If Not donclik Then

            settsm()

            dipimg()

        End If
    End Sub

    Private Sub chedq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chedq.CheckedChanged
        If Not donclik Then

            settsm()

            dipimg()

        End If

    End Sub

    ''' <summary>
    ''' Checking copies a non-empty Combsetdat text into the title, and unchecking clears the title.
    ''' Either change raises txtTitle_TextChanged, which redraws the barcode.
    ''' </summary>
    Private Sub Cheastil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cheastil.CheckedChanged
        If Cheastil.Checked Then
            If Not Combsetdat.Text = "" Then txtTitle.Text = Combsetdat.Text
        Else
            txtTitle.Text = ""
        End If
    End Sub

    Private Sub frtex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles frtex.Click

    End Sub


    ''' <summary>
    ''' Printing all rows sets the range from row 2 to the last row, Rows - 1; with 12 grid rows that is 2 to 11.
    ''' getdycol runs whether checked or not.
    ''' </summary>
    Private Sub Cheprall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cheprall.CheckedChanged
        If Cheprall.Checked Then
            frtex.Text = 2
            lrtex.Text = Grid1.Rows - 1
        End If

        getdycol()

    End Sub

    Private Sub Butsetpa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Butsetpa.Click

        setpaper1()
        newpsetpa = False

    End Sub

    ''' <summary>
    ''' When checked, width and height become editable and the paper list is disabled. Unchecking
    ''' reverses all three.
    ''' </summary>
    Private Sub Chezdypa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chezdypa.CheckedChanged
        Texw.ReadOnly = Not (Chezdypa.Checked)
        Texh.ReadOnly = Not (Chezdypa.Checked)
        Compaper.Enabled = Not (Chezdypa.Checked)

    End Sub


    Private Sub Grid1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid1.Load

    End Sub

    ''' <summary>
    ''' The list index is used directly in PaperSizes, so the list must follow the same order, and
    ''' -1 is out of range. Sizes in hundredths of an inch are scaled by b and truncated: 827 ×
    ''' 0.2564 = 212.04 gives 212, and 1169 × 0.2564 = 299.73 gives 299.
    ''' </summary>
    Private Sub Compaper_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Compaper.SelectedIndexChanged
        Dim b As Single = 0.2564

        Texw.Text = Int(ps.PrinterSettings.PaperSizes(Compaper.SelectedIndex).Width * b)
        Texh.Text = Int(ps.PrinterSettings.PaperSizes(Compaper.SelectedIndex).Height * b)
    End Sub

End Class
