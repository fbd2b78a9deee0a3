<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as its start does (My.Application shows the default Form1), on a
''' thread of its own with its message loop, and runs each step of a test on that thread.
''' </summary>
Module App
    Private UiThread As Thread
    Private Main As Form1
    'What the window showed once started, before any test worked on it.
    Public StartText As String, StartAtoms As Integer, StartRotating As Boolean

    Function MainForm() As Form1
        If Main Is Nothing Then
            UiThread = New Thread(Sub() WindowsApplication1.My.MyProject.Application.Run(New String() {}))
            UiThread.IsBackground = True
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
            Do Until Main IsNot Nothing AndAlso Main.IsHandleCreated AndAlso Main.Visible
                Thread.Sleep(100)
                Main = CType(Application.OpenForms("Form1"), Form1)
            Loop
            Wait(2000)
            Ui(Sub()
                   StartText = Main.Text
                   StartAtoms = NAtom
                   StartRotating = Main.Timer2.Enabled
               End Sub)
        End If
        Return Main
    End Function

    'Runs the step on the program's thread, where My.Forms holds the program's forms.
    Sub Ui(ByVal Work As Action)
        MainForm().Invoke(Work)
    End Sub

    Function Ui(Of T)(ByVal Work As Func(Of T)) As T
        Return CType(MainForm().Invoke(Work), T)
    End Function

    Private Pending As IAsyncResult

    'Starts a click on the program's thread. Gives the window that the click then opens modally
    '(a dialog or a message box), or Nothing once the click's work is over.
    Function Click(ByVal Work As Action) As Form
        Dim Before As Form() = Ui(Function() Application.OpenForms.Cast(Of Form).ToArray)
        Pending = MainForm().BeginInvoke(Work)
        Return NextWindow(Before)
    End Function

    'Answers a file dialog with the file Name (and the type of file, counted from 1, where one is
    'given); gives what opens next, as Click does.
    Function Choose(ByVal Dialog As Form, ByVal Name As String, Optional ByVal FileType As Integer = 0) As Form
        Dim Before As Form() = Ui(Function() Application.OpenForms.Cast(Of Form).ToArray)
        Ui(Sub()
               Dim Boxes As ComboBox() = Dialog.Controls.OfType(Of ComboBox).ToArray
               If FileType > 0 Then Boxes(0).SelectedIndex = FileType - 1
               Boxes(1).Text = Name
               Dialog.AcceptButton.PerformClick()
           End Sub)
        Return NextWindow(Before)
    End Function

    'Closes a message box; gives what opens next, as Click does.
    Function Dismiss(ByVal Box As Form) As Form
        Dim Before As Form() = Ui(Function() Application.OpenForms.Cast(Of Form).ToArray)
        Ui(Sub() Box.Close())
        Return NextWindow(Before)
    End Function

    Private Function NextWindow(ByVal Before As Form()) As Form
        Dim Deadline As Date = Now.AddSeconds(60)
        Do
            Wait(100)
            If Now > Deadline Then Throw New TimeoutException("The click's work did not end.")
            If Pending.IsCompleted Then
                MainForm().EndInvoke(Pending)
                Return Nothing
            End If
            For Each Shown As Form In Ui(Function() Application.OpenForms.Cast(Of Form).ToArray)
                If Array.IndexOf(Before, Shown) < 0 AndAlso Ui(Function() Shown.Visible) Then Return Shown
            Next
        Loop
    End Function

    'Answers an input box with Text; gives what opens next, as Click does.
    Function Answer(ByVal Box As Form, ByVal Text As String) As Form
        Dim Before As Form() = Ui(Function() Application.OpenForms.Cast(Of Form).ToArray)
        Ui(Sub()
               Box.Controls.OfType(Of TextBox).First.Text = Text
               Box.AcceptButton.PerformClick()
           End Sub)
        Return NextWindow(Before)
    End Function

    'The text of a message box: Mono's MessageBox draws it, and keeps it in msgbox_text.
    Function MessageText(ByVal Box As Form) As String
        Return CStr(Box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
    End Function

    'Opens a file of tests/data through File > Open and its dialog.
    Sub OpenFile(ByVal Name As String)
        Assert.Null(Choose(Click(Sub() MainForm().OpenToolStripMenuItem.PerformClick()), Data(Name)))
    End Sub

    'A file of tests/data.
    Function Data(ByVal Name As String) As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "data", Name)
    End Function

    'Works the display's real mouse and keys through xdotool, as a user would.
    'Gives what xdotool prints.
    Function Xdo(ByVal Arguments As String) As String
        Using Run As Process = Process.Start(New ProcessStartInfo("xdotool", Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Xdo = Run.StandardOutput.ReadToEnd
            Run.WaitForExit()
        End Using
        Wait(300)
    End Function

    'Brings the main window to the front and puts the mouse on the point x, y of the picture, or
    'of another control, coming from a pixel beside it so that the control sees it move.
    Sub MoveOver(ByVal x As Integer, ByVal y As Integer, Optional ByVal Other As Control = Nothing)
        Dim At As Point = Ui(Function() If(Other, MainForm().PictureBox1).PointToScreen(New Point(x, y)))
        Ui(Sub() MainForm().Activate())
        Xdo("mousemove " & At.X - 1 & " " & At.Y - 1)
        Xdo("mousemove " & At.X & " " & At.Y)
    End Sub

    'A new file name in a folder of the tests' own, where the dialogs then start. Pictures are
    'deleted once read: Mono's file dialog makes thumbnails of the pictures it lists on a thread
    'that fails once the dialog has closed.
    Function NewFile(ByVal Extension As String) As String
        Return IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "WindowsApplication1.Tests")).FullName, Guid.NewGuid.ToString & Extension)
    End Function

    'Waits until the program has taken in what the display sent it: Done holds, or ten seconds
    'have passed.
    Function Eventually(ByVal Done As Func(Of Boolean)) As Boolean
        Dim Deadline As Date = Now.AddSeconds(10)
        Do Until Done() Or Now > Deadline
            Wait(100)
        Loop
        Return Done()
    End Function

    'Closes the tables window once the window manager has shown it: hidden sooner, its frame may
    'stay on the screen over the picture.
    Sub CloseTables()
        Wait(700)
        Ui(Sub() MyProject.Forms.Form2.Close())
    End Sub

    'Lets the program's timers run for a while.
    Sub Wait(ByVal Milliseconds As Integer)
        Thread.Sleep(Milliseconds)
    End Sub

    'Turns the random rotation off, so the picture stays as it is drawn.
    Sub StopRotation()
        If Field(Of Boolean)("Rando") Then Ui(Sub() MainForm().ToolStripButton10.PerformClick())
    End Sub

    'Reads a field of Form1 that the form keeps to itself.
    Function Field(Of T)(ByVal Name As String) As T
        Return Ui(Function() CType(GetType(Form1).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(MainForm()), T))
    End Function

    'Sets a field of Form1 that the form keeps to itself.
    Sub SetField(ByVal Name As String, ByVal Value As Object)
        Ui(Sub() GetType(Form1).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(MainForm(), Value))
    End Sub

    'The atom drawn last, on top of the others, and where it is on the picture.
    Function FrontAtom() As Point
        Dim zd As Single() = Field(Of Single())("zd")
        Dim Front As Integer = 1
        For i As Integer = 1 To NAtom
            If zd(i) < zd(Front) Then Front = i
        Next
        Return New Point(CInt(Field(Of Single())("xd")(Front)), CInt(Field(Of Single())("yd")(Front)))
    End Function

    'A copy of the picture as it is drawn now.
    Function Picture() As Bitmap
        Return Ui(Function() CType(MainBitmap.Clone(), Bitmap))
    End Function

    Function SamePicture(ByVal A As Bitmap, ByVal B As Bitmap) As Boolean
        Dim x, y As Integer
        For x = 0 To A.Width - 1 Step 3
            For y = 0 To A.Height - 1 Step 3
                If A.GetPixel(x, y) <> B.GetPixel(x, y) Then Return False
            Next
        Next
        Return True
    End Function
End Module
