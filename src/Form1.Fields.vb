Imports System.Management
Imports System.Windows
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Partial Public Class Form1
	Inherits System.Windows.Forms.Form

	Dim ps As New PageSettings()
	Dim ps1 As New PageSettings()
	Dim pv As New PrintPreviewDialog()
	Dim cour As Boolean = False	   '全屏全显印是否使用过
	Dim accolt As Integer = 0		 '作为安创时卡片生成个数 
	Dim dxlx As Integer = 0
	Dim z() As String = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9"}
	''' <summary>
	''' 3.937008 is 100/25.4, so millimetres times this give hundredths of an inch, the default unit
	''' of PageSettings and print graphics.
	''' </summary>
	Dim mmti As Single = 3.937008	'日本 3.937008 中国 2.952756 
	Dim ybw As Single = 8 * mmti	'设计宽度
	Dim ybh As Single = 9 * mmti	'设计的高度
	Dim ybjg As Single = 2 * mmti	'设计的间隔
	Dim acpmb As New Panel	   '保存安创时用到的母版
	Dim bmpatst As String = ""			   '背景图位置
	Dim bmpatst1 As String = ""			  '背景图位置1
	Dim bmpatst2 As String = ""			  '背景图位置2
	Dim pm1 As Boolean = True			  '卡片1是否有背景设置
	Dim pm2 As Boolean = False			 '卡片2是否有背景设置
	Dim r As Integer = 0				   '背景图片角度
	Dim zsms As Boolean = False			 '置换矩阵
	Dim zsms1 As Boolean = False			'置换矩阵1
	Dim acdxscx As Integer = 0			  '单项生成的序号
	Dim acdxscy As Integer = 0			  '单项生成的序号
	Dim ymfs As Boolean = False			 '翻页方式 false 先行后列  true　先列后行
	Dim hcot As Integer = 0				 '行   次
	Dim scot As Integer = 0				 '列   次
	Dim kzw As Single = 0.0			  '设计控件的宽度
	Dim kzh As Single = 0.0				'设计控件的高度
	Dim bjimgpt As String = ""			  '背景图片的位置
	Dim dyyls As Integer = 0				'打印一页布局的横式数
	Dim senls As Integer = 0				'打印一页布局的竖式数
	Dim pmoa As Integer = 0				 '母版参考
	Dim pux As Integer = 0				  '母版横向跨度
	Dim puy As Integer = 0				  '母版纵向跨度
	Dim ybtstr As String = ""			   '印标题
	Dim yyjstr As String = ""			   '印间隔
	Dim ybtfont As New Font("宋体", 12)   '标题字体设置
	''' <summary>
	''' NoClip lets title text draw past its layout rectangle instead of being cut off.
	''' </summary>
	Dim btfom As New StringFormat(StringFormatFlags.NoClip)	'标题的格式
	Dim btr As SolidBrush = New SolidBrush(Color.Black) '标题颜色
	Dim btw As Integer = 0  '标题宽度
	Dim yjw As Integer = 0  '间隔宽度
	Dim donclik As Boolean = True	'记录是否是第一次点击打印按钮
	Dim newpsetpa As Boolean = True '刷新页面设置的值
	Dim a4int As Integer = 0

	Public Sub New()
		InitializeComponent()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
End Class
