Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms as a user would: pumps their messages, raises control events, and answers a
''' form (a modal dialog or the main window) from a timer on the same thread.
''' </summary>
Friend Module UI

    Function Until(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim stopAt As Date = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    Function ShowMain() As frmMain
        Dim form As New frmMain
        form.Show()
        Until(Function() form.Visible)
        Return form
    End Function

    'Calls the handler of an open form that matches, once, while a modal loop or Run goes on.
    Sub WhenForm(ByVal matches As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If matches(f) Then
                                         tmr.Stop()
                                         answer(f)
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
    End Sub

    Sub WhenDialog(ByVal answer As Action(Of Form))
        WhenForm(Function(f) f.Modal, answer)
    End Sub

    Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

    Sub CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Sub

    'Mono's X11 clipboard gives no picture back to the program that holds it, so it is read where
    'Mono keeps the picture that it serves to other programs.
    Function ClipboardImage() As Image
        Dim x11 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11")
        Dim store As Object = x11.GetField("Clipboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return CType(store.GetType().GetField("image_source", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(store), Image)
    End Function

    'A picture file in a new folder, each pixel coloured by pixel(x, y).
    Function NewPicture(ByVal width As Integer, ByVal height As Integer, ByVal format As Imaging.PixelFormat, ByVal pixel As Func(Of Integer, Integer, Color)) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim path As String = IO.Path.Combine(folder, "picture.png")
        Using bmp As New Bitmap(width, height, format)
            For y As Integer = 0 To height - 1
                For x As Integer = 0 To width - 1
                    bmp.SetPixel(x, y, pixel(x, y))
                Next
            Next
            bmp.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    Function Grey(ByVal x As Integer, ByVal y As Integer) As Color
        Dim level As Integer = (x + y * 16) Mod 256
        Return Color.FromArgb(level, level, level)
    End Function

End Module
