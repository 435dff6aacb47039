' Stand-in for the QRmaker ActiveX control (AxQRMAKERLib.AxQRmaker), which can't be had here.
' Refresh makes Picture the QR code of InputDataB (UTF-8 text), drawn by ZXing.Net.
Imports ZXing

Namespace AxQRMAKERLib

    Public Class AxQRmaker
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property ModelNo As Integer = 2
        Public Property CellPitch As Integer = 3   ' pixels per module
        Public Property CellUnit As Integer
        Public Property QuietZone As Integer = 4   ' modules of margin
        Public Property InputDataB As Byte()
        Public Property Picture As Image
        ''' <summary>
        ''' Only stored here and never read: the AxHost wrapper this imitates restores the ActiveX
        ''' control's designer-saved settings from OcxState, but in this stub only properties set in
        ''' code take effect.
        ''' </summary>
        Public Property OcxState As AxHost.State

        Public Shadows Sub Refresh()
            Dim text As String = System.Text.Encoding.UTF8.GetString(If(InputDataB, New Byte() {}))
            Dim hints As New Dictionary(Of EncodeHintType, Object) From {
                {EncodeHintType.CHARACTER_SET, "UTF-8"}, {EncodeHintType.DISABLE_ECI, True},
                {EncodeHintType.MARGIN, QuietZone}}
            Dim m As Common.BitMatrix = New QrCode.QRCodeWriter().encode(text, BarcodeFormat.QR_CODE, 0, 0, hints)
            Dim p As Integer = Math.Max(1, CellPitch)
            Dim bmp As New Bitmap(m.Width * p, m.Height * p)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                For y As Integer = 0 To m.Height - 1
                    For x As Integer = 0 To m.Width - 1
                        If m(x, y) Then g.FillRectangle(Brushes.Black, x * p, y * p, p, p)
                    Next
                Next
            End Using
            Picture = bmp
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If Picture IsNot Nothing Then e.Graphics.DrawImage(Picture, 0, 0)
            MyBase.OnPaint(e)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
