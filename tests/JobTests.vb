' Windows Forms under Mono wants one UI thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The program's jobs, each through the started program.
Public Class JobTests

    <Fact>
    Public Sub StartShowsTheMainWindowAndEndsWhenItCloses()
        Using program As New Session("Ann")
            Dim main = program.Main
            ' Before any image is picked, the picture, title box, save and explain buttons and the
            ' original-size label are all expected hidden.
            Assert.Equal({False, False, False, False, False}, program.Read(Function() {main.PictureBox1.Visible, main.TextBox2.Visible, main.Button2.Visible, main.Button5.Visible, main.Label5.Visible}))
            ' Ended closes every open form from the main window's thread, then waits up to ten
            ' seconds for the program's thread to finish.
            Assert.True(program.Ended())
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartAsksForTheName()
        Using program As New Session("")
            ' An empty stored name is expected to open the name window.
            Dim ask = CType(program.Window("What is your name?"), DORLAVEL.Form2)
            program.Ui(Sub() ask.TextBox1.Text = "Ann Smith")
            program.Click(ask.Button1)
            ' Click only queues the press, so Read first waits for that click to finish.
            Assert.Equal("Ann Smith", program.Read(Function() program.Main.TextBox1.Text))
        End Using
    End Sub

    <Fact>
    Public Sub NameIsStoredAtShutdownAndShownAtTheNextStart()
        ' The tick count makes the name new on each run, so a value left by an earlier run cannot
        ' pass.
        Dim name = "Member " & Date.Now.Ticks
        Using program As New Session("Ann")
            program.Ui(Sub() program.Main.TextBox1.Text = name)
        End Using
        ' Reload rereads the stored settings, so the check sees what shutdown wrote.
        DORLAVEL.My.Settings.Reload()
        Assert.Equal(name, DORLAVEL.My.Settings.username)
        ' Nothing leaves the stored name as it is, so this start must show it without asking.
        Using program As New Session(Nothing)
            Assert.Equal(name, program.Read(Function() program.Main.TextBox1.Text))
            Assert.Empty(Application.OpenForms.OfType(Of DORLAVEL.Form2)())
        End Using
    End Sub

    <Fact>
    Public Sub SelectFitsTheImageInside1920By1080()
        Using program As New Session("Ann")
            Dim main = program.Main
            program.SelectImage(Session.Photo("photo.jpg", 4000, 3000))
            ' 4000 by 3000 is scaled by 1080/3000 = 0.36, giving 1440 by 1080.
            Assert.Equal(New Size(1440, 1080), program.Shown)
            Assert.Equal({"height = 1080 pixels", "width = 1440 pixels"}, program.Read(Function() {main.Label3.Text, main.Label4.Text}))
            Assert.Equal({True, True, True, True}, program.Read(Function() {main.PictureBox1.Visible, main.TextBox2.Visible, main.Button2.Visible, main.Button5.Visible}))

            program.SelectImage(Session.Photo("wide.jpg", 6000, 3000))
            ' Here the width binds: 1920/6000 = 0.32, so the height becomes 960.
            Assert.Equal(New Size(1920, 960), program.Shown)
            Assert.Equal("original image height was 3000 pixels      original image width was 6000 pixels", program.Read(Function() main.Label5.Text))

            program.SelectImage(Session.Photo("small.jpg", 800, 600))
            ' 800 by 600 is enlarged by 1.8 to 1440 by 1080.
            Assert.Contains("enlarged", program.Message("Size Warning"))
            Assert.Equal(New Size(1440, 1080), program.Shown)

            ' A 100 by 2 BMP is expected to leave the shown size at 1440 by 1080, as after the
            ' previous pick.
            program.SelectImage(Session.Photo("thin.bmp", 100, 2))
            Assert.Equal(New Size(1440, 1080), program.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub RotateTurnsTheJpegBothWaysAndFitsItAgain()
        Using program As New Session("Ann")
            Dim main = program.Main
            program.Click(main.Button4)
            ' Turning with no image chosen leaves the height label at its starting text.
            Assert.Equal("height", program.Read(Function() main.Label3.Text))

            program.SelectImage(Session.Photo("photo.jpg", 4000, 3000))
            program.Click(main.Button4)
            ' Turned, 4000 by 3000 becomes 3000 by 4000, refitted by 1080/4000 = 0.27 to 810 by
            ' 1080.
            Assert.Equal(New Size(810, 1080), program.Shown)
            ' Red right of centre but not at the left edge means the red top half now lies on the
            ' right.
            Assert.True(program.Red(800, 540) And Not program.Red(10, 540))
            program.Click(main.Button3)
            Assert.Equal(New Size(1440, 1080), program.Shown)
            ' Button3 turns it back, so red is at the top edge again.
            Assert.True(program.Red(720, 10) And Not program.Red(720, 1070))
        End Using
    End Sub

    <Fact>
    Public Sub ExplainTellsTheKeyDimension()
        Using program As New Session("Ann")
            program.SelectImage(Session.Photo("photo.jpg", 4000, 3000))
            program.Click(program.Main.Button5)
            Dim text = program.Message("Calculation")
            Assert.Contains("the height is the key dimension", text)
            Assert.Contains("equals 1440 pixels", text)

            program.SelectImage(Session.Photo("wide.jpg", 6000, 3000))
            program.Click(program.Main.Button5)
            text = program.Message("Calculation")
            Assert.Contains("the width is the key dimension", text)
            Assert.Contains("equals 960 pixels", text)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesTheFittedJpegUnderNameAndTitle()
        Dim saved = Path.Combine(Session.Folder, "Ann%Sunset.jpg")
        ' Deleting earlier output first keeps the existence checks meaningful.
        File.Delete(saved)
        Using program As New Session("Ann")
            Dim main = program.Main
            program.SelectImage(Session.Photo("photo.jpg", 4000, 3000))
            program.Click(main.Button2)
            Assert.Equal("Please fill in the name and title boxes", program.Message("Incomplete Information"))
            program.Ui(Sub()
                           main.TextBox1.Text = ""
                           main.TextBox2.Text = "Sunset"
                       End Sub)
            program.Click(main.Button2)
            ' The box must be answered, or the click never ends and the next Ui call times out.
            program.Message("Incomplete Information")
            Assert.False(File.Exists(saved))

            program.Ui(Sub() main.TextBox1.Text = "Ann")
            program.Click(main.Button2)
            Dim dialog = program.Window("Where do you want to save the file?")
            Dim suggested = dialog.ActiveControl.Text
            ' The suggested name joins name and title with a percent sign.
            Assert.Equal("Ann%Sunset", suggested)
            program.Answer(dialog.Text, Path.Combine(Session.Folder, suggested))
            ' After saving, the picture is hidden, the title cleared and the height label reset.
            Assert.Equal({"False", "", "height"}, program.Read(Function() {CStr(main.PictureBox1.Visible), main.TextBox2.Text, main.Label3.Text}))
            Using written As New Bitmap(saved)
                ' The saved file holds the fitted size, not the 4000 by 3000 original.
                Assert.Equal(New Size(1440, 1080), written.Size)
                Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, written.RawFormat.Guid)
            End Using
        End Using
    End Sub
End Class
