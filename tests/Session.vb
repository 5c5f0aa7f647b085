' Starts DORLAVEL as its users start it (My.MyApplication's Sub Main, on a UI thread of its own)
' and acts on its windows as a user would: clicks, typing and answers to its dialogs.
Friend NotInheritable Class Session
    Implements IDisposable

    Friend Shared ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "dorlavel-tests")).FullName
    Friend ReadOnly Main As DORLAVEL.Form1
    Private ReadOnly running As Thread
    Private clicked As IAsyncResult

    ' name is what the user settings hold at the start; Nothing keeps what they hold.
    Sub New(name As String)
        If name IsNot Nothing Then DORLAVEL.My.Settings.username = name
        running = New Thread(Sub() DORLAVEL.My.MyApplication.Main(New String() {}))
        running.SetApartmentState(ApartmentState.STA)
        running.Start()
        Main = CType(Window("Riverside Photo Society DPI Preparation"), DORLAVEL.Form1)
    End Sub

    Private Shared Function Find(title As String) As Form
        Try
            Return Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = title)
        Catch e As InvalidOperationException
            Return Nothing ' the list changed while it was read
        End Try
    End Function

    ' Waits for the window with this title.
    Friend Function Window(title As String) As Form
        For i = 1 To 300
            Dim found = Find(title)
            If found IsNot Nothing Then Return found
            Thread.Sleep(50)
        Next
        Throw New TimeoutException("no window " & title)
    End Function

    ' Waits until the last click has been handled to its end: Mono goes on with queued calls while
    ' it shows a window, so a call made earlier would run in the middle of that click.
    Private Sub Idle()
        For i = 1 To 300
            If clicked Is Nothing OrElse clicked.IsCompleted Then Return
            Thread.Sleep(50)
        Next
        Throw New TimeoutException("the last click did not end")
    End Sub

    Friend Function Read(Of T)(look As Func(Of T)) As T
        Idle()
        Return CType(Main.Invoke(look), T)
    End Function

    Friend Sub Ui(work As Action)
        Idle()
        Main.Invoke(work)
    End Sub

    ' The program goes on with the click while the test waits for what it opens.
    Friend Sub Click(button As Button)
        Idle()
        clicked = Main.BeginInvoke(New Action(AddressOf button.PerformClick))
    End Sub

    ' Writes text into the focused box of the window with this title, as a user types it, and
    ' confirms with the window's default button.
    Friend Sub Answer(title As String, text As String)
        Dim target = Window(title)
        target.Invoke(New Action(Sub()
                                     If text IsNot Nothing Then target.ActiveControl.Text = text
                                     target.AcceptButton.PerformClick()
                                 End Sub))
    End Sub

    ' Reads the message box with this title and answers OK.
    Friend Function Message(title As String) As String
        Dim box = Window(title)
        Dim text = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
        Answer(title, Nothing)
        Return text
    End Function

    Friend Sub SelectImage(file As String)
        Click(Main.Button1)
        Answer("Open", file)
    End Sub

    Friend ReadOnly Property Shown As Size
        Get
            Return Read(Function() Main.PictureBox1.Image.Size)
        End Get
    End Property

    ' Red at (x, y) of the image shown.
    Friend Function Red(x As Integer, y As Integer) As Boolean
        Return Read(Function() CType(Main.PictureBox1.Image, Bitmap).GetPixel(x, y).R > 128)
    End Function

    ' Closes the program's windows and tells whether the program then ended.
    Friend Function Ended() As Boolean
        Try
            Main.BeginInvoke(New Action(Sub()
                                            For Each open In Application.OpenForms.Cast(Of Form)().Reverse().ToArray()
                                                open.Close()
                                            Next
                                        End Sub))
        Catch e As InvalidOperationException
            ' the main window is gone already
        End Try
        Return running.Join(10000)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ended()
    End Sub

    ' A picture made for a test: red above, blue below.
    Friend Shared Function Photo(name As String, width As Integer, height As Integer) As String
        Dim file = Path.Combine(Folder, name)
        Using picture As New Bitmap(width, height), paint = Graphics.FromImage(picture)
            paint.Clear(Color.Blue)
            paint.FillRectangle(Brushes.Red, 0, 0, width, height \ 2)
            picture.Save(file, If(name.EndsWith(".bmp"), Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Jpeg))
        End Using
        Return file
    End Function
End Class
