Imports System.Reflection
Imports System.Threading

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
