' Postcode boxes: the code bm is drawn one character to a square, in a row.
Public Class yzbm
    Inherits System.Windows.Forms.UserControl

    Private mbm As String = ""

    Public Sub New()
        ' UserPaint and AllPaintingInWmPaint leave all drawing to OnPaint. Double buffering stops
        ' flicker, and ResizeRedraw repaints after every resize.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    End Sub

    Public Property bm() As String
        Get
            Return mbm
        End Get
        Set(ByVal value As String)
            ' Nothing is stored as "", so sizing and painting can always read mbm.Length.
            If value Is Nothing Then value = ""
            mbm = value
            Fitsize()
            Invalidate()
        End Set
    End Property

    ' Gap between boxes; a box's side comes from the font.
    Private Const Boxgap As Integer = 2

    Private Function Boxside() As Integer
        ' For example, a Font.Height of 16 gives squares 18 pixels on a side.
        Return Font.Height + 2
    End Function

    Public Overrides Function GetPreferredSize(ByVal proposedSize As System.Drawing.Size) As System.Drawing.Size
        ' An empty code still gets room for one box, so the control never shrinks to zero width.
        ' For example, 6 characters with 18-pixel sides give 6*18 + 5*2 = 118 pixels wide by 18
        ' high.
        Dim n As Integer = Math.Max(1, mbm.Length)
        Return New Size(n * Boxside() + (n - 1) * Boxgap, Boxside())
    End Function

    Private Sub Fitsize()
        If AutoSize Then
            Size = GetPreferredSize(Size.Empty)
        End If
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As System.EventArgs)
        MyBase.OnFontChanged(e)
        Fitsize()
        Invalidate()
    End Sub

    Protected Overrides Sub OnAutoSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnAutoSizeChanged(e)
        Fitsize()
    End Sub

    Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As System.Windows.Forms.BoundsSpecified)
        ' While AutoSize is on, any requested width and height are replaced by the preferred size.
        ' The control therefore keeps the size its code and font call for.
        If AutoSize Then
            Dim ps As Size = GetPreferredSize(Size.Empty)
            width = ps.Width
            height = ps.Height
        End If
        MyBase.SetBoundsCore(x, y, width, height, specified)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim side As Integer = Boxside()
        Dim x As Integer = 0
        Using pn As New Pen(ForeColor), br As New SolidBrush(ForeColor), sf As New StringFormat()
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            For i As Integer = 0 To mbm.Length - 1
                ' Drawing the outline at side - 1 keeps its right and bottom edges inside the
                ' square. The character is centred in the full square.
                e.Graphics.DrawRectangle(pn, x, 0, side - 1, side - 1)
                e.Graphics.DrawString(mbm.Substring(i, 1), Font, br, New RectangleF(x, 0, side, side), sf)
                ' Each box starts one side plus Boxgap to the right of the last one, the same
                ' spacing GetPreferredSize uses.
                x = x + side + Boxgap
            Next
        End Using
    End Sub
End Class
