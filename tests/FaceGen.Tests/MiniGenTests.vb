' One test a job, through the MiniGen form as the program shows it: pick a mode, click its buttons.
Public Class MiniGenTests
    ''' <summary>
    ''' Shows the form and pumps pending messages once, so its Load work has run before a test reads
    ''' or clicks its controls.
    ''' </summary>
    Private Shared Function Open() As MiniGen
        Dim form As New MiniGen()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Shared Function Generate(form As MiniGen, mode As String) As Bitmap
        ' Controls are looked up by name on the form itself, so the mode radio buttons, genBtn and
        ' imgBox must be direct children of the form. The PictureBox image is returned as it
        ' stands after the click.
        CType(form.Controls(mode), RadioButton).Checked = True
        CType(form.Controls("genBtn"), Button).PerformClick()
        Return CType(form.Controls("imgBox"), PictureBox).Image
    End Function

    ''' <summary>
    ''' Scans every pixel with GetPixel and stops at the first match. Comparing ToArgb means alpha
    ''' must match as well as RGB. An empty bitmap has no pixels, so it gives False.
    ''' </summary>
    Private Shared Function HasPixel(bmp As Bitmap, c As Color) As Boolean
        For i = 0 To bmp.Width - 1
            For j = 0 To bmp.Height - 1
                If bmp.GetPixel(i, j).ToArgb() = c.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    Private Shared Function IsNatural(c As Color) As Boolean
        ' The test is strict: a grey such as (128,128,128) or a tie such as (200,200,100) is not
        ' natural.
        Return c.R > c.G AndAlso c.G > c.B
    End Function

    <Fact>
    Public Sub GenerateNoColorKeepsSpriteColors()
        Using form = Open()
            Dim bmp = Generate(form, "bwBtn")
            ' In no-color mode the image is sized to the picture box, and a pure red face pixel is
            ' expected to survive uncolored.
            Assert.Equal(form.Controls("imgBox").Size, bmp.Size)
            Assert.True(HasPixel(bmp, Color.FromArgb(255, 0, 0)))
        End Using
    End Sub

    <Fact>
    Public Sub GenerateInColorModesRecolorsHairFaceAndEyes()
        Using form = Open()
            For Each mode In {"normalColorBtn", "animeColorBtn", "anyColorBtn"}
                Dim bmp = Generate(form, mode)
                ' Each color mode must replace all three marker colors that the no-color output
                ' keeps.
                Assert.False(HasPixel(bmp, Color.FromArgb(255, 0, 0)), mode & " left face red")
                Assert.False(HasPixel(bmp, Color.FromArgb(0, 0, 255)), mode & " left iris blue")
                Assert.False(HasPixel(bmp, Color.FromArgb(150, 180, 255)), mode & " left hair blue")
            Next
            ' Normal and anime skin stay in the natural range (R > G > B); anime hair leaves it.
            Dim animeHairLeftRange = False
            ' One pass can land on a natural hair color, so twelve rounds give anime mode chances
            ' to leave the range. Skin must stay natural on every round.
            For i = 1 To 12
                For Each mode In {"normalColorBtn", "animeColorBtn"}
                    Dim bmp = Generate(form, mode)
                    ' Points of the 400x320 sprites that only the face, or only the hair, covers.
                    Dim skin = bmp.GetPixel(bmp.Width * 232 \ 400, bmp.Height * 204 \ 320)
                    ' Points scale from the 400x320 layout with integer division. For a 200x160
                    ' image the hair point is (59,47) and the skin point is (116,102).
                    Dim hair = bmp.GetPixel(bmp.Width * 118 \ 400, bmp.Height * 95 \ 320)
                    Assert.True(IsNatural(skin), mode & " skin " & skin.ToString())
                    ' Only a fully opaque hair sample counts, so a transparent pixel at that point
                    ' is ignored.
                    If mode = "animeColorBtn" AndAlso hair.A = 255 AndAlso Not IsNatural(hair) Then animeHairLeftRange = True
                Next
            Next
            Assert.True(animeHairLeftRange, "anime hair stayed natural")
        End Using
    End Sub

    <Fact>
    Public Sub CopyPutsThePictureOnTheClipboard()
        Using form = Open()
            Dim copyBtn = CType(form.Controls("copyBtn"), Button)
            ' Clearing first means an image left over from earlier clipboard use cannot pass the
            ' check.
            Clipboard.Clear()
            copyBtn.PerformClick()
            ' With nothing generated yet, Copy must not place an image.
            Assert.False(Clipboard.ContainsImage())
            Generate(form, "normalColorBtn")
            copyBtn.PerformClick()
            Assert.True(Clipboard.ContainsImage())
        End Using
    End Sub

    <Fact>
    Public Sub SaveWritesThePicture()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".png")
        Dim dialogs = 0
        ' Modal dialogs run their own message loop, in which this timer answers them.
        Using form = Open(), answer As New Timer With {.Interval = 200}
            ' A Windows Forms timer ticks on the UI thread, so it still fires while a dialog's
            ' modal loop runs. It fills the first editable combo box it finds and clicks Save. Any
            ' other open form with a No button gets that clicked.
            AddHandler answer.Tick, Sub()
                                        For Each f As Form In Application.OpenForms
                                            Dim fileName = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                            If fileName IsNot Nothing Then
                                                dialogs += 1
                                                fileName.Text = path
                                                ClickButton(f, "Save")
                                                Return
                                            End If
                                            If ClickButton(f, "No") Then Return
                                        Next
                                    End Sub
            answer.Start()
            Dim saveBtn = CType(form.Controls("saveBtn"), Button)
            saveBtn.PerformClick()
            ' No picture yet, so Save must not open a dialog.
            Assert.Equal(0, dialogs)
            Dim bmp = Generate(form, "normalColorBtn")
            saveBtn.PerformClick()
            Assert.Equal(1, dialogs)
            ' The Using releases the file lock before the file is deleted below.
            Using saved As New Bitmap(path)
                Assert.Equal(bmp.Size, saved.Size)
            End Using
        End Using
        IO.File.Delete(path)
    End Sub

    Private Shared Function ClickButton(f As Form, text As String) As Boolean
        ' The match is exact on the button text. The result reports whether a button was found and
        ' clicked.
        Dim button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = text)
        button?.PerformClick()
        Return button IsNot Nothing
    End Function
End Class
