' Stand-in for the Cobainsoft barcode control (Cobainsoft.Windows.Forms.BarcodeControl), which
' can't be had here. The bars are drawn by ZXing.Net, Standard 2 of 5 by the stand-in itself; a
' type neither draws, or data the type refuses, gives the blank output (InvalidDataAction.BlankOutput).
Imports System.Drawing.Imaging
Imports System.IO
Imports ZXing

Namespace Cobainsoft.Windows.Forms

    Public Enum BarcodeType
        Code39
        Code39_43
        Code128
        Codabar
        MSI
        MSI10
        MSI11
        Plessey
        Standard2of5
        Code11
        Interleaved2of5
        IATA
        Telepen
        FIM
        Pharmacode
        EAN13
        EAN8
        UPCA
        UPCE
        ISBN
        JAN
        ITF14
        ITF6
        ITF10
        ITF12
        m7Digital
        m4State2of5
        Code83
        EAN99
        Code94
        Code118
    End Enum

    Public Enum BarcodeTextPosition
        None
        Top
        Bottom
    End Enum

    Public Enum InvalidDataAction
        BlankOutput
    End Enum

    Public Class BarcodeControl
        Inherits System.Windows.Forms.Control

        Public Property BarcodeType As BarcodeType = BarcodeType.Code39
        Public Property ShowCode39StartStop As Boolean
        Public Property StretchText As Boolean
        Public Property TextPosition As BarcodeTextPosition = BarcodeTextPosition.Bottom
        Public Property CopyRight As String = ""
        Public Property AddOnCaption As String
        Public Property AddOnData As String
        Public Property InvalidDataAction As InvalidDataAction
        Public Property LowerTopTextBy As Single
        Public Property RaiseBottomTextBy As Single
        Private dataText As String = ""

        Public Sub New()
            BackColor = Color.White
            ForeColor = Color.Black
            Size = New Size(200, 80)
        End Sub

        Public Property Data As String
            Get
                Return dataText
            End Get
            Set(ByVal value As String)
                dataText = If(value, "")
                Invalidate()
            End Set
        End Property

        ' The ZXing format that draws each type; types missing here ZXing can't draw.
        Private Shared ReadOnly Formats As New Dictionary(Of BarcodeType, BarcodeFormat) From {
            {BarcodeType.Code39, BarcodeFormat.CODE_39}, {BarcodeType.Code39_43, BarcodeFormat.CODE_39},
            {BarcodeType.Code128, BarcodeFormat.CODE_128}, {BarcodeType.Codabar, BarcodeFormat.CODABAR},
            {BarcodeType.MSI, BarcodeFormat.MSI}, {BarcodeType.MSI10, BarcodeFormat.MSI},
            {BarcodeType.MSI11, BarcodeFormat.MSI}, {BarcodeType.Plessey, BarcodeFormat.PLESSEY},
            {BarcodeType.Interleaved2of5, BarcodeFormat.ITF}, {BarcodeType.ITF14, BarcodeFormat.ITF},
            {BarcodeType.ITF6, BarcodeFormat.ITF}, {BarcodeType.ITF10, BarcodeFormat.ITF},
            {BarcodeType.ITF12, BarcodeFormat.ITF}, {BarcodeType.EAN13, BarcodeFormat.EAN_13},
            {BarcodeType.ISBN, BarcodeFormat.EAN_13}, {BarcodeType.JAN, BarcodeFormat.EAN_13},
            {BarcodeType.EAN8, BarcodeFormat.EAN_8}, {BarcodeType.UPCA, BarcodeFormat.UPC_A},
            {BarcodeType.UPCE, BarcodeFormat.UPC_E}}

        ' Writes a picture of the barcode of Data, the control's size times resolution, to stream.
        Public Sub MakeImage(ByVal format As ImageFormat, ByVal resolution As Integer, ByVal quality As Integer, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal x As Object, ByVal stream As Stream)
            Dim k As Integer = Math.Max(1, resolution)
            Using bmp As New Bitmap(Math.Max(1, Width * k), Math.Max(1, Height * k))
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.ScaleTransform(k, k)
                    Render(g)
                End Using
                If format.Guid = ImageFormat.Jpeg.Guid Then
                    Dim codec As ImageCodecInfo = Array.Find(ImageCodecInfo.GetImageEncoders(), Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
                    Using ps As New EncoderParameters(1)
                        ps.Param(0) = New EncoderParameter(Encoder.Quality, CLng(quality))
                        bmp.Save(stream, codec, ps)
                    End Using
                Else
                    bmp.Save(stream, format)
                End If
            End Using
            If stream.CanSeek Then stream.Position = 0
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Render(e.Graphics)
            MyBase.OnPaint(e)
        End Sub

        ' The bars, the Data text above or below them, and the CopyRight caption on the other side.
        Private Sub Render(ByVal g As Graphics)
            Dim area As New Rectangle(0, 0, Width, Height)
            g.Clear(BackColor)
            Dim bars As Common.BitMatrix = Encode()
            If bars Is Nothing Then Return ' blank output
            Dim lineH As Integer = Font.Height
            Dim shown As String = Data
            If ShowCode39StartStop AndAlso (BarcodeType = BarcodeType.Code39 OrElse BarcodeType = BarcodeType.Code39_43) Then shown = "*" & Data & "*"
            Dim topText As String = If(TextPosition = BarcodeTextPosition.Top, shown, CopyRight)
            Dim bottomText As String = If(TextPosition = BarcodeTextPosition.Bottom, shown, If(TextPosition = BarcodeTextPosition.Top, CopyRight, ""))
            If TextPosition = BarcodeTextPosition.None Then topText = "" : bottomText = CopyRight
            Dim barTop As Integer = If(topText = "", 0, lineH)
            Dim barBottom As Integer = Height - If(bottomText = "", 0, lineH)
            ' Whole pixels per module when they fit, centred.
            Dim scale As Single = Width / CSng(bars.Width)
            If scale >= 1 Then scale = Math.Floor(scale)
            Dim left As Single = (Width - bars.Width * scale) / 2
            Using b As New SolidBrush(ForeColor)
                For i As Integer = 0 To bars.Width - 1
                    If bars(i, 0) Then g.FillRectangle(b, left + i * scale, barTop, scale, barBottom - barTop)
                Next
                Dim barsRect As New RectangleF(left, 0, bars.Width * scale, lineH)
                barsRect.Y = LowerTopTextBy
                DrawLine(g, topText, barsRect, b, topText = shown)
                barsRect.Y = barBottom - RaiseBottomTextBy
                DrawLine(g, bottomText, barsRect, b, bottomText = shown)
            End Using
        End Sub

        ' One line of text across the bars: centred, or for the data text with StretchText spread
        ' over their width.
        Private Sub DrawLine(ByVal g As Graphics, ByVal text As String, ByVal r As RectangleF, ByVal b As Brush, ByVal isData As Boolean)
            If text = "" Then Return
            Using sf As New StringFormat()
                sf.Alignment = StringAlignment.Center
                If Not (StretchText AndAlso isData) Then
                    g.DrawString(text, Font, b, r, sf)
                    Return
                End If
                Dim w As Single = r.Width / text.Length
                For i As Integer = 0 To text.Length - 1
                    g.DrawString(text(i), Font, b, New RectangleF(r.X + i * w, r.Y, w, r.Height), sf)
                Next
            End Using
        End Sub

        ' The bars of Data with their quiet zones, one column per module, or Nothing when ZXing can't draw them.
        Private Function Encode() As Common.BitMatrix
            Dim fmt As BarcodeFormat
            If BarcodeType = BarcodeType.Standard2of5 Then Return Standard2of5(Data)
            If Data = "" OrElse Not Formats.TryGetValue(BarcodeType, fmt) Then Return Nothing
            Dim text As String = Data
            If BarcodeType = BarcodeType.Code39_43 Then text &= Mod43(text)
            Try
                Return New MultiFormatWriter().encode(text, fmt, 0, 1) ' with ZXing's quiet zones
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ' Standard 2 of 5, which ZXing has no writer for: digits only, five bars a digit, two of them
        ' wide (3 modules), narrow spaces, start bars WWN and stop bars WNW, 10 modules quiet zone.
        Private Shared Function Standard2of5(ByVal text As String) As Common.BitMatrix
            If text = "" OrElse Not text.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then Return Nothing
            Dim digits() As String = {"NNWWN", "WNNNW", "NWNNW", "WWNNN", "NNWNW", "WNWNN", "NWWNN", "NNNWW", "WNNWN", "NWNWN"}
            Dim pattern As String = "WWN" & String.Concat(text.Select(Function(c) digits(AscW(c) - 48))) & "WNW"
            Dim x As Integer = 10
            Dim bars As New Common.BitMatrix(20 + pattern.Sum(Function(b) If(b = "W"c, 4, 2)), 1)
            For Each b As Char In pattern
                bars.setRegion(x, 0, If(b = "W"c, 3, 1), 1)
                x += If(b = "W"c, 4, 2)
            Next
            Return bars
        End Function

        ' The Code 39 mod 43 check character.
        Private Shared Function Mod43(ByVal text As String) As String
            Const chars As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%"
            Dim sum As Integer = 0
            For Each ch As Char In text.ToUpperInvariant()
                sum += Math.Max(0, chars.IndexOf(ch))
            Next
            Return chars(sum Mod 43)
        End Function
    End Class

End Namespace
