Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause bind to these controls, and Friend exposes
    ''' them to other code in the same assembly.
    ''' </summary>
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
    ''' Dim at class level makes these fields Private; they hold Nothing until assigned.
    ''' </summary>
    Dim pDocument As PrintDocument
    Dim myPaperSize As PaperSize
    ''' <summary>
    ''' One Dim gives all five fields the Single type, each starting at 0.
    ''' </summary>
    Dim ph, pw, h, w, bmzoom As Single
    Dim teigw As Bitmap
    Dim teigh As Image
    Dim teigw1 As Bitmap
    Dim teigh1 As Image
    Dim lx, ly As Integer
    Dim ACrol As Control
    Dim copydx As Control
    ''' <summary>
    ''' These fields are Public, unlike the Dim fields. Because Rectangle is a value type, each
    ''' field holds its own copy and is never Nothing.
    ''' </summary>
    Public zcrec, zcrec1, bjrec As Rectangle
    Dim bjimgg As Image
    Dim btrec, yjrec As Rectangle
    ''' <summary>
    ''' Both counters start at 0 until set.
    ''' </summary>
    Dim zpagsum, pagsum As Integer
End Class
