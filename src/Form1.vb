' Loads a picture, scales it to fit within 1920 by 1080 pixels while keeping its proportions, and
' saves the result as a JPEG named from the user name and a title. The full-size bitmap is kept in
' source. Each load or rotation calls resizeimage, which builds a new scaled preview and records
' its working in infostring for Button5. The preview controls stay hidden until an image is shown
' and are hidden again after a save, and the rotate buttons act only while the preview is visible.
Imports System.Drawing.Imaging

Public Class Form1
    ''' <summary>
    ''' Full-size working copy; rotations change it in place, so the preview is always rebuilt from
    ''' it rather than from the scaled image.
    ''' </summary>
    Dim source As Bitmap
    Dim infostring As String

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A 32 bpp copy: Mono's libgdiplus crashes rotating a 24 bpp bitmap once it has been drawn.
            Using original As New Bitmap(OpenFileDialog1.FileName)
                ' Frees the previous image before replacing it, since each load makes a new copy.
                If source IsNot Nothing Then source.Dispose()
                source = New Bitmap(original)
            End Using
            ' Images 2 pixels tall or less are loaded but not shown, so the save and rotate
            ' controls stay hidden.
            If source.Height > 2 Then
                resizeimage()
                PictureBox1.Visible = True
                TextBox2.Visible = True
                Label2.Visible = True
                Button2.Visible = True
                Button5.Visible = True
            End If
        End If
    End Sub

    Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Keeps the user name between runs; Form1_Load reads it back.
        My.Settings.username = TextBox1.Text
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Text = My.Settings.username
        PictureBox1.Visible = False
        TextBox2.Visible = False
        Label2.Visible = False
        Button2.Visible = False
        Label5.Visible = False
        Button5.Visible = False

        ' With no stored name, Form2 asks for one and writes it into TextBox1.
        If TextBox1.Text = "" Then
            Form2.Show()
            Form2.TextBox1.Focus()
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TextBox1.Text <> "" And TextBox2.Text <> "" Then
            ' The name and title are joined with % to make the suggested file name.
            SaveFileDialog1.FileName = TextBox1.Text & "%" & TextBox2.Text
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                PictureBox1.Image.Save(SaveFileDialog1.FileName, ImageFormat.Jpeg)
                PictureBox1.Visible = False
                ' Source is disposed here, so the preview is hidden first; the rotate handlers
                ' check that visibility before touching source.
                PictureBox1.Image.Dispose()
                source.Dispose()
                TextBox2.Visible = False
                Label2.Visible = False
                Button2.Visible = False
                TextBox2.Text = ""
                Label3.Text = "height"
                Label4.Text = "width"
                Label5.Visible = False
                Button5.Visible = False
            End If
        Else
            MsgBox("Please fill in the name and title boxes", , "Incomplete Information")
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        'rotate left 90 degrees
        If PictureBox1.Visible = True Then
            source.RotateFlip(RotateFlipType.Rotate270FlipNone)
            resizeimage()
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        'rotate right 90 degrees
        If PictureBox1.Visible = True Then
            source.RotateFlip(RotateFlipType.Rotate90FlipNone)
            resizeimage()
        End If
    End Sub
    Private Sub resizeimage()
        Dim ratio As Single
        Dim finalwidth As Integer = 1920
        Dim finalheight As Integer = 1080

        ' Height-first: scale to 1080 high. For example, 4000 by 3000 gives ratio 0.36 and width
        ' 1440, which fits.
        ratio = finalheight / source.Height
        finalwidth = source.Width * ratio
        infostring = "For this image the height is the key dimension" & vbNewLine & vbNewLine & "The source image height is " & source.Height & " pixels and the target height is 1080 pixels." & vbNewLine & vbNewLine & "To keep proportion the width is therefore " & source.Height & " divided by 1080 multiplied by " & vbNewLine & "the source image width of " & source.Width & " pixels which equals " & finalwidth & " pixels" & vbNewLine & vbNewLine & "This is less than 1920 and so fits inside the required dimensions"

        ' Too wide, so width becomes the key. For example, 4000 by 2000 first gives width 2160,
        ' then ratio 0.48 and height 960.
        If finalwidth > 1920 Then
            finalwidth = 1920

            ratio = finalwidth / source.Width

            finalheight = source.Height * ratio
            infostring = "For this image the width is the key dimension" & vbNewLine & vbNewLine & "The source image width is " & source.Width & " pixels and the target width is 1920 pixels." & vbNewLine & vbNewLine & "To keep proportion the height is therefore " & source.Width & " divided by 1920 multiplied by " & vbNewLine & "the source image height of " & source.Height & " pixels which equals " & finalheight & " pixels" & vbNewLine & vbNewLine & "This is less than 1080 and so fits inside the required dimensions"
        End If

        ' A ratio above 1 means the source is smaller than the target, so it is being upscaled.
        If ratio > 1 Then
            MsgBox("The chosen image has been enlarged To reach the final image size, quality may be affected", , "Size Warning")
        End If

        Dim drawing As Bitmap = New Bitmap(finalwidth, finalheight)


        Dim graphic As Graphics


        graphic = Graphics.FromImage(drawing)

        ' Drawing one pixel beyond the canvas makes the scaled image cover every edge pixel; the
        ' excess is clipped.
        graphic.DrawImage(source, 0, 0, finalwidth + 1, finalheight + 1)
        graphic.Dispose()

        ' The old preview is disposed only after the new one is assigned, so the control never
        ' holds a disposed image.
        Dim previous As Image = PictureBox1.Image
        PictureBox1.Image = drawing
        If previous IsNot Nothing Then previous.Dispose()
        PictureBox1.SizeMode = PictureBoxSizeMode.Zoom

        Label3.Text = "height = " & finalheight & " pixels"
        Label4.Text = "width = " & finalwidth & " pixels"
        Label5.Text = "original image height was " & source.Height & " pixels      " & "original image width was " & source.Width & " pixels"
        Label5.Visible = True
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        MsgBox(infostring, , "Calculation")
    End Sub
End Class
