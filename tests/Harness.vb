Imports System.Reflection

''' <summary>
''' Starts Form1 the way My.MyApplication does (Show raises Load), reaches its controls and
''' handlers by name, and answers the message boxes and dialogs it opens.
''' </summary>
Public Class Harness
    Implements IDisposable

    Public Const BF As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
    Public ReadOnly Form As Form
    ''' <summary>Texts of the message boxes and titles of the dialogs that were closed.</summary>
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>The button a message box is answered with (OK or Yes when True, else No/Cancel).</summary>
    Public Answer As Boolean = True
    ''' <summary>A file the next file dialog opens: typed into its name box, then Open. Else it is cancelled.</summary>
    Public FileToOpen As String
    ''' <summary>The dialogs that were closed.</summary>
    Public ReadOnly Dialogs As New List(Of Form)
    Private WithEvents Closer As New Timer With {.Interval = 100}

    Public Sub New()
        Closer.Start()
        Form = New WindowsApplication1.Form1()
        Form.Show()
        Application.DoEvents()
    End Sub

    Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f Is Form Or Not f.Visible Then Continue For
            Dim text = f.GetType.GetField("msgbox_text", BF)
            Dim boxes = f.Controls.OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            If FileToOpen IsNot Nothing And text Is Nothing And boxes.Any() Then
                ' Answered on the next tick: Open while Mono's dialog still reads its folder hangs it
                If Not Dialogs.Contains(f) Then Dialogs.Add(f) : Continue For
                boxes.First().Text = FileToOpen : FileToOpen = Nothing
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                Continue For
            End If
            Dialogs.Add(f)
            Shown.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
            f.DialogResult = If(text Is Nothing, DialogResult.Cancel, If(Answer, If(f.Controls.Cast(Of Control).Any(Function(c) c.Text.Contains("Yes") Or c.Text.Contains("是")), DialogResult.Yes, DialogResult.OK), DialogResult.No))
        Next
    End Sub

    ''' <summary>A field, control or property of Form1 by name.</summary>
    Default Public Property Item(name As String) As Object
        Get
            Dim fi = Form.GetType.GetField(name, BF)
            If fi IsNot Nothing Then Return fi.GetValue(Form)
            Return Form.GetType.GetProperty(name, BF).GetValue(Form)
        End Get
        Set(value As Object)
            Dim fi = Form.GetType.GetField(name, BF)
            If fi IsNot Nothing Then fi.SetValue(Form, value) Else Form.GetType.GetProperty(name, BF).SetValue(Form, value)
        End Set
    End Property

    ''' <summary>Calls a method of Form1 by name.</summary>
    Public Function CallForm(name As String, ParamArray args() As Object) As Object
        Return Form.GetType.GetMethod(name, BF).Invoke(Form, args)
    End Function

    ''' <summary>Raises a mouse event (OnMouseDown, OnMouseMove, OnMouseUp) on a control.</summary>
    Public Shared Sub Mouse(c As Control, what As String, button As MouseButtons, x As Integer, y As Integer)
        GetType(Control).GetMethod(what, BF).Invoke(c, New Object() {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>A field of Module2 (the workbook, the sheet and the shown table).</summary>
    Public Shared Property Module2(name As String) As Object
        Get
            Return GetType(WindowsApplication1.Form1).Assembly.GetType("WindowsApplication1.Module2").GetField(name).GetValue(Nothing)
        End Get
        Set(value As Object)
            GetType(WindowsApplication1.Form1).Assembly.GetType("WindowsApplication1.Module2").GetField(name).SetValue(Nothing, value)
        End Set
    End Property

    ''' <summary>Opens the test workbook's sheet 人员 the way Formexcel and TButopen do.</summary>
    Public Sub OpenData()
        Module2("fbt") = Workbook() : Module2("ybt") = "人员" : Module2("strConn") = "test"
        Item("TButopen").PerformClick()
    End Sub

    ''' <summary>Applies the paper (Bupaok) and the page layout (Butymset) as set on the design tab.</summary>
    Public Sub SetPage()
        Item("Bupaok").PerformClick()
        Item("Butymset").PerformClick()
    End Sub

    ''' <summary>Drags out a new object with the given button on the design panel and selects it.</summary>
    Public Function AddObject(button As String, x As Integer, y As Integer, w As Integer, h As Integer) As Control
        Dim panel As Control = Item("Panemb")
        Item(button).PerformClick()
        Mouse(panel, "OnMouseDown", MouseButtons.Left, x, y)
        Mouse(panel, "OnMouseMove", MouseButtons.Left, x + w, y + h)
        Mouse(panel, "OnMouseUp", MouseButtons.Left, x + w, y + h)
        Dim c As Control = panel.Controls(panel.Controls.Count - 1)
        Mouse(c, "OnMouseDown", MouseButtons.Left, c.Width - 2, c.Height - 2)
        Return c
    End Function

    ''' <summary>Picks column n of the right-click menu for the selected object.</summary>
    Public Sub Bind(n As Integer)
        Dim menu As ContextMenuStrip = Item("ConMen")
        GetType(ToolStrip).GetMethod("OnItemClicked", BF).Invoke(menu, New Object() {New ToolStripItemClickedEventArgs(menu.Items(n - 1))})
    End Sub

    ''' <summary>The PDFs the stand-in printer has written so far.</summary>
    Public Shared Function Pdfs() As String()
        Const Out As String = "/var/spool/cups-pdf/out"
        Return If(IO.Directory.Exists(Out), IO.Directory.GetFiles(Out, "*.pdf"), New String() {})
    End Function

    ''' <summary>Waits for the stand-in printer's next PDF and returns its text, pages split by form feeds.</summary>
    Public Shared Function PrintedText(before As String()) As String
        Dim pdf As String = Nothing
        For i = 1 To 60
            pdf = Pdfs().Except(before).FirstOrDefault()
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.NotNull(pdf)
        Threading.Thread.Sleep(1000)
        Dim info As New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Return Process.Start(info).StandardOutput.ReadToEnd()
    End Function

    ''' <summary>The small workbook kept with the tests.</summary>
    Public Shared Function Workbook() As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Harness).Assembly.Location), "data", "people.xlsx")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Closer.Stop()
        Item("acpmb").Controls.Clear()
        Form.Dispose()
    End Sub
End Class
