Imports System.Reflection
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms as a user would: handlers are called as their events call them, and
''' a modal dialog is answered once it shows.
''' </summary>
Module Ui
    ReadOnly Documents As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Public ReadOnly Content As String = Path.Combine(Documents, "Pattern Designer VS")

    Function Run(target As Object, handler As String, ParamArray args() As Object) As Object
        Dim m = target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return m.Invoke(target, If(args.Length = 0 AndAlso m.GetParameters().Length = 2, {Nothing, EventArgs.Empty}, args))
    End Function

    Function Field(target As Object, name As String) As Object
        Dim f = target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic)
        ' A WithEvents field is a property over a hidden field.
        If f Is Nothing Then Return target.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
        Return f.GetValue(target)
    End Function

    ''' <summary>
    ''' Answers the next form that shows and fits, such as a dialog opened with ShowDialog.
    ''' </summary>
    Sub WhenShown(Of T As Form)(answer As Action(Of T), Optional fits As Func(Of T, Boolean) = Nothing)
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible AndAlso (fits Is Nothing OrElse fits(x)))
                                If f Is Nothing Then Return
                                tm.Stop()
                                answer(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' Picks a colour in the next colour dialog and presses OK.
    ''' </summary>
    Sub PickColor(c As Color)
        WhenShown(Of Form)(Sub(d)
                               CType(Field(d, "owner"), ColorDialog).Color = c
                               d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                           End Sub, Function(d) d.GetType().Name = "DialogForm" AndAlso TypeOf Field(d, "owner") Is ColorDialog)
    End Sub

    ''' <summary>
    ''' Presses the button with this text in the next message box.
    ''' </summary>
    Sub Answer(button As String)
        WhenShown(Of Form)(Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick(),
                           Function(d) d.GetType().Name = "MessageBoxForm")
    End Sub

    ''' <summary>
    ''' Types a file name into the next file dialog and presses Save or Open.
    ''' </summary>
    Sub ChooseFile(fileName As String)
        WhenShown(Of Form)(Sub(d)
                               d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox)).Text = fileName
                               d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                           End Sub, Function(d) d.GetType().Name = "DialogForm" AndAlso TypeOf Field(d, "owner") Is FileDialog)
    End Sub

    ''' <summary>
    ''' A main window as the program starts it (its Load shows the splash for two seconds).
    ''' </summary>
    Function Started() As MainForm
        Dim f As New MainForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Function Count(c As Canvas, col As Color) As Integer
        Dim b = CType(c.FinalImage, Bitmap)
        Dim n = 0
        For x = 0 To b.Width - 1
            For y = 0 To b.Height - 1
                If b.GetPixel(x, y).ToArgb = col.ToArgb Then n += 1
            Next
        Next
        Return n
    End Function

    Function Pixel(c As Canvas, x As Integer, y As Integer) As Color
        Return CType(c.FinalImage, Bitmap).GetPixel(x, y)
    End Function

    ''' <summary>
    ''' What a shape writes of itself, less the thumbnail, which is a JPEG and so not exact.
    ''' </summary>
    Function Values(s As IShape) As String
        Return Regex.Replace(s.GetXML, "<thumbnail>[\s\S]*?</thumbnail>", "")
    End Function

    Function Snapshot(img As Image) As String
        Using ms As New MemoryStream
            img.Save(ms, Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(ms.ToArray)
        End Using
    End Function

    Function Png(fileName As String, w As Integer, h As Integer, col As Color) As String
        Directory.CreateDirectory(Path.GetDirectoryName(fileName))
        Using b As New Bitmap(w, h), g = Graphics.FromImage(b)
            g.Clear(col)
            b.Save(fileName, Imaging.ImageFormat.Png)
        End Using
        Return fileName
    End Function
End Module
