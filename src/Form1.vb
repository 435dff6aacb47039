Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Cheprall As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Panelsetpaper As System.Windows.Forms.Panel
    Friend WithEvents Butsetpa As System.Windows.Forms.Button
    Friend WithEvents Chezdypa As System.Windows.Forms.CheckBox
    Friend WithEvents Compaper As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Labcolname As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

    ''' <summary>
    ''' This field is not WithEvents, so a Handles clause cannot name it. Any event of the stored
    ''' document has to be wired with AddHandler.
    ''' </summary>
    Dim pDocument As PrintDocument
    Dim myPaperSize As PaperSize
    ''' <summary>
    ''' All five are Single and start at 0. Dividing a Single by zero, for example by bmzoom before
    ''' it is set, gives Infinity or NaN instead of throwing, so any size derived from it goes wrong
    ''' without an error.
    ''' </summary>
    Dim ph, pw, h, w, bmzoom As Single
    ''' <summary>
    ''' Bitmap and Image also hold GDI+ resources until they are disposed, and that applies to
    ''' teigh, teigw1 and teigh1 as well.
    ''' </summary>
    Dim teigw As Bitmap
    Dim teigh As Image
    Dim teigw1 As Bitmap
    Dim teigh1 As Image
    Dim lx, ly As Integer
    Dim ACrol As Control
    ''' <summary>
    ''' This field holds a reference to a control, and it stays set after that control is removed or
    ''' disposed unless code clears it. ACrol behaves the same way.
    ''' </summary>
    Dim copydx As Control
    ''' <summary>
    ''' Unlike the Dim fields around them, these are Public. Rectangle is a value type, so changing
    ''' a local copy leaves the field unchanged. All three start as Rectangle.Empty.
    ''' </summary>
    Public zcrec, zcrec1, bjrec As Rectangle
    Dim bjimgg As Image
    Dim btrec, yjrec As Rectangle
    Dim zpagsum, pagsum As Integer
End Class
