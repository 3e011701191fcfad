''' <summary>
''' Builds a random portrait by stacking one randomly chosen bitmap from each of several resource
''' layers onto a bitmap the size of imgBox, then shows it there. Unless bwBtn is checked, the
''' result is recolored by full pixel scans that treat certain colors as markers: light pixels
''' become hair, opaque near-black pixels become a darker hair shade, strong red becomes skin, and
''' blue becomes eyes. The scans must run in that order, and the eye layer is drawn between the
''' outline scan and the skin scan. The copy and save handlers work on whatever image imgBox
''' currently holds.
''' </summary>
Public Class MiniGen
    Private Sub genBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles genBtn.Click
        Me.Cursor = Cursors.WaitCursor
        Dim EyebrowsPics() As Bitmap
        Dim EyesPics() As Bitmap
        Dim HairBackPics() As Bitmap
        Dim HairOverEarsPics() As Bitmap
        Dim FaceHairPics() As Bitmap
        Dim BlueHairBackPics() As Bitmap
        Dim BlueHairOverEarsPics() As Bitmap
        Dim BlueFaceHairPics() As Bitmap
        Dim FacePics() As Bitmap
        Dim EyelashesPics() As Bitmap
        Dim MouthPics() As Bitmap
        Dim EarsPics() As Bitmap
        Dim NosePics() As Bitmap
        Dim RedEyesPics() As Bitmap

        Dim hairColorR, hairColorG, hairColorB As Integer
        Dim hairColor As Color
        Dim skinColorR, skinColorG, skinColorB As Integer
        Dim skinColor As Color
        Dim eyeColorR, eyeColorG, eyeColorB As Integer
        Dim eyeColor As Color

        Dim rGen As New Random

        '*** NO COLOR ***  -----------------------------------------------------
        HairBackPics = New Bitmap() {My.Resources.hair_behind_face_1, My.Resources.hair_behind_face_2, _
                                My.Resources.hair_behind_face_3, My.Resources.hair_behind_face_4, _
                                My.Resources.hair_behind_face_5, My.Resources.blank}
        ' Unlike the hair-behind and face-hair layers, this layer has no blank entry, so whenever
        ' it is drawn a hair shape always appears.
        HairOverEarsPics = New Bitmap() {My.Resources.hair_over_ears_1, My.Resources.hair_over_ears_2}
        ' Six of the eight entries are blank, so face hair appears on only a quarter of the picks
        ' that use this layer.
        FaceHairPics = New Bitmap() {My.Resources.hair_over_face_1, My.Resources.hair_over_face_2, _
                                My.Resources.blank, My.Resources.blank, My.Resources.blank, My.Resources.blank, _
                                My.Resources.blank, My.Resources.blank}

        '*** COLOR ***  -----------------------------------------------------
        BlueHairBackPics = New Bitmap() {My.Resources.blue_hair_behind_face_1, My.Resources.blue_hair_behind_face_2, _
                                My.Resources.blue_hair_behind_face_3, My.Resources.blue_hair_behind_face_4, _
                                My.Resources.blue_hair_behind_face_5, My.Resources.blank}
        BlueHairOverEarsPics = New Bitmap() {My.Resources.blue_hair_over_ears_1, My.Resources.blue_hair_over_ears_2}
        BlueFaceHairPics = New Bitmap() {My.Resources.blue_hair_over_face_1, My.Resources.blue_hair_over_face_2, _
                                My.Resources.blank, My.Resources.blank, My.Resources.blank, My.Resources.blank, _
                                My.Resources.blank, My.Resources.blank}

        '*** ALL ***  --------------------------------------------------------
        FacePics = New Bitmap() {My.Resources.heartshaped_face, My.Resources.pearshaped_face, _
                                My.Resources.pointy_chin_face, My.Resources.square_jaw}

        '** EYES  NORMAL AND RED **
        EyesPics = New Bitmap() {My.Resources.exotic_eyes, My.Resources.larger_eyes, _
                                My.Resources.narrow_eyes, My.Resources.normal_eyes}
        RedEyesPics = New Bitmap() {My.Resources.red_exotic_eyes, My.Resources.red_larger_eyes, _
                                My.Resources.red_narrow_eyes, My.Resources.red_normal_eyes}

        EyebrowsPics = New Bitmap() {My.Resources.angry_brows, My.Resources.asym_brows, My.Resources.sad_brows, My.Resources.sym_brows, My.Resources.worried_brows}

        ' The repeated entry gives eyelashes two chances in three, and no lashes one chance in
        ' three.
        EyelashesPics = New Bitmap() {My.Resources.eyelashes, My.Resources.eyelashes, My.Resources.blank}

        MouthPics = New Bitmap() {My.Resources.happy_mouth, My.Resources.hopeful_mouth, My.Resources.skeptic_mouth, My.Resources.strict_mouth}

        ' Elf ears come up one time in five; the other four entries are the same plain ears.
        EarsPics = New Bitmap() {My.Resources.elf_ears, My.Resources.ears, My.Resources.ears, My.Resources.ears, My.Resources.ears}

        NosePics = New Bitmap() {My.Resources.snub_nose, My.Resources.rounded_nose, My.Resources.roman_nose, My.Resources.pretty_nose, My.Resources.long_nose}

        ' Setup EyesPics and Hair Picks depending on Color/NoColor

        Dim EyesToShow As Bitmap() = RedEyesPics
        ' The color arrays are the default, and bwBtn swaps in the uncolored set below.
        Dim HairBackToShow As Bitmap() = BlueHairBackPics
        Dim HairOverEarsToShow As Bitmap() = BlueHairOverEarsPics
        Dim FaceHairToShow As Bitmap() = BlueFaceHairPics

        If bwBtn.Checked Then
            ' NoColor Images
            EyesToShow = EyesPics
            HairBackToShow = HairBackPics
            HairOverEarsToShow = HairOverEarsPics
            FaceHairToShow = FaceHairPics
        End If

        ' Setup necessary Images to Show, Layer them on a Bitmap object and add color

        Dim SpritesToShow()() As Bitmap = {HairBackToShow, EarsPics, FacePics, EyebrowsPics, _
                           EyelashesPics, MouthPics, NosePics}
        ' This branch is taken one time in three. That layout has no hair-behind layer and draws
        ' ears first, with face hair drawn last over everything else.
        If rGen.Next(0, 3) = 1 Then
            SpritesToShow = {EarsPics, FacePics, HairOverEarsToShow, EyebrowsPics, _
                            EyelashesPics, MouthPics, NosePics, FaceHairToShow}
        End If

        ' Every layer is stretched to the size of imgBox, so all resources share the same
        ' coordinate frame.
        Dim bmp As New Bitmap(imgBox.Width, imgBox.Height)
        Dim bmpGraph As Graphics = Graphics.FromImage(bmp)
        For Each layerPics As Bitmap() In SpritesToShow
            ' Next with an upper bound of Length gives an index from 0 to Length - 1. Entries that
            ' repeat in an array, such as blank, are picked more often.
            bmpGraph.DrawImage(layerPics(rGen.Next(0, layerPics.Length)), 0, 0, bmp.Width, bmp.Height)
        Next

        If Not bwBtn.Checked Then

            '*** FIND HAIR, SKIN and EYE COLOR ***  ------------------------------
            If normalColorBtn.Checked Then
                ' Here R runs from 60 to 229 and each later channel is lower, which keeps the hair
                ' in brown and blond tones. For example, R = 100 minus 20 gives G = 80, and minus
                ' 30 gives B = 50. G is at least 60 - 39 = 21, so only B needs clamping at 0.
                hairColorR = rGen.Next(60, 230)
                hairColorG = hairColorR - rGen.Next(10, 40)
                hairColorB = Math.Max(0, hairColorG - rGen.Next(10, 60))
            Else  'Anime or Anycolor
                ' Next(0, 255) returns 0 to 254, so no channel is ever 255.
                hairColorR = rGen.Next(0, 255)
                hairColorG = rGen.Next(0, 255)
                hairColorB = rGen.Next(0, 255)
            End If
            hairColor = Color.FromArgb(255, hairColorR, hairColorG, hairColorB)

            '*** Use the Hair Color for light areas ***  --------------

            For i = 0 To bmp.Width - 1
                For j = 0 To bmp.Height - 1
                    ' Only pixels with all three channels above 50 change. Transparent pixels of
                    ' the new bitmap read as 0,0,0,0 and are left alone.
                    If bmp.GetPixel(i, j).R > 50 Then
                        If bmp.GetPixel(i, j).G > 50 Then
                            If bmp.GetPixel(i, j).B > 50 Then
                                bmp.SetPixel(i, j, hairColor)
                            End If
                        End If
                    End If
                Next
            Next

            '*** Use a darker Hair Colors for Face outlines ***  ---------------

            For i = 0 To bmp.Width - 1
                For j = 0 To bmp.Height - 1
                    ' The threshold of 51 covers exactly the values the hair scan skipped (50 and
                    ' below). A pixel that is dark in some channels and light in others matches
                    ' neither scan. In any-color mode, a hair color with all channels at 50 or
                    ' below is also caught here and darkened.
                    If bmp.GetPixel(i, j).A > 0 Then
                        If bmp.GetPixel(i, j).R < 51 Then
                            If bmp.GetPixel(i, j).G < 51 Then
                                If bmp.GetPixel(i, j).B < 51 Then
                                    ' Each channel drops by 50 and is clamped at 0, so hair of
                                    ' 100,80,50 gives outlines of 50,30,0.
                                    bmp.SetPixel(i, j, Color.FromArgb(255, _
                                        Math.Max(0, hairColorR - 50), _
                                        Math.Max(0, hairColorG - 50), _
                                        Math.Max(0, hairColorB - 50)))
                                End If
                            End If
                        End If
                    End If
                Next
            Next


            ' The eyes are drawn only now so that their light and dark pixels escape the hair and
            ' outline scans. They are still subject to the skin and eye scans.
            bmpGraph.DrawImage(EyesToShow(rGen.Next(0, EyesToShow.Length)), 0, 0, bmp.Width, bmp.Height)

            ' Anime mode shares the natural skin ranges with normal mode, and only any-color mode
            ' randomizes skin.
            If normalColorBtn.Checked Or animeColorBtn.Checked Then
                If rGen.Next(0, 2) = 1 Then
                    'light skin
                    skinColorR = rGen.Next(200, 256)
                    skinColorG = skinColorR - rGen.Next(25, 55)
                    skinColorB = skinColorG - rGen.Next(25, 70)
                Else
                    'dark skin
                    skinColorR = rGen.Next(80, 170)
                    ' Dark skin can fall low enough that B needs clamping. For example, R = 120
                    ' minus 40 gives G = 80, and minus 20 gives B = 60.
                    skinColorG = skinColorR - rGen.Next(30, 65)
                    skinColorB = Math.Max(0, skinColorG - rGen.Next(10, 60))
                End If
            Else
                'any color mode makes any color skin
                skinColorR = rGen.Next(0, 255)
                skinColorG = rGen.Next(0, 255)
                skinColorB = rGen.Next(0, 255)
            End If
            skinColor = Color.FromArgb(255, skinColorR, skinColorG, skinColorB)

            '*** Use the Skin Color for the face ***  ---------------------------
            For i = 0 To bmp.Width - 1
                For j = 0 To bmp.Height - 1
                    'Find the Red face
                    If bmp.GetPixel(i, j).R > 200 Then
                        If bmp.GetPixel(i, j).G < 50 Then
                            If bmp.GetPixel(i, j).B < 50 Then
                                bmp.SetPixel(i, j, skinColor)
                            End If
                        End If
                    End If
                Next
            Next

            '*** DETERMINE EYE COLOR ***  ---------------------------------------
            If normalColorBtn.Checked Then
                'if dark hair
                If hairColor.R < 150 Then
                    ' The dark-hair branch is chosen when hair R is below 150. It gives G from 0
                    ' to 79 and R up to 118, which makes dark eyes.
                    eyeColorG = rGen.Next(0, 80)
                    eyeColorR = eyeColorG + rGen.Next(0, 40)
                Else
                    eyeColorG = rGen.Next(0, 180)
                    eyeColorR = Math.Min(255, eyeColorG + rGen.Next(0, 90))
                End If
                ' B is the smallest of three values: a random draw below 90, G plus up to 29, and
                ' R minus up to 29. It is floored at 0. For example, with G = 40 and R = 60, draws
                ' of 70, +10 and -5 give min(70, 50, 55) = 50.
                eyeColorB = Math.Max(Math.Min(Math.Min(rGen.Next(0, 90), eyeColorG + rGen.Next(0, 30)), eyeColorR - rGen.Next(0, 30)), 0)
            Else
                eyeColorR = rGen.Next(0, 255)
                eyeColorG = rGen.Next(0, 255)
                eyeColorB = rGen.Next(0, 255)
            End If
            eyeColor = Color.FromArgb(255, eyeColorR, eyeColorG, eyeColorB)

            '*** Use the Eye Color for the eyes ***  ---------------------------

            For i = 0 To bmp.Width - 1
                For j = 0 To bmp.Height - 1
                    ' Skin colors from any-color mode that fall in this blue range are recolored
                    ' too, because this scan runs last.
                    If bmp.GetPixel(i, j).R < 50 Then
                        If bmp.GetPixel(i, j).G < 50 Then
                            If bmp.GetPixel(i, j).B > 100 Then
                                bmp.SetPixel(i, j, eyeColor)
                            End If
                        End If
                    End If
                Next
            Next

        Else ' NoColor
            ' In black-and-white mode the eyes are drawn last over the uncolored layers, with no
            ' recoloring.
            bmpGraph.DrawImage(EyesToShow(rGen.Next(0, EyesToShow.Length)), 0, 0, bmp.Width, bmp.Height)
        End If
        ' Only the Graphics object is disposed; bmp stays alive as the image that imgBox shows.
        bmpGraph.Dispose()
        imgBox.Image = bmp
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub copyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyBtn.Click
        ' Nothing is copied before the first Generate click.
        If imgBox.Image Is Nothing Then Exit Sub
        Clipboard.SetImage(imgBox.Image)
    End Sub

    Private Sub saveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveBtn.Click
        If imgBox.Image Is Nothing Then Exit Sub
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The file type follows the extension; one that no encoder knows is saved as png.
            Dim codec = Imaging.ImageCodecInfo.GetImageEncoders().FirstOrDefault(Function(c) c.FilenameExtension.Split(";"c).Contains("*" & IO.Path.GetExtension(SaveFileDialog1.FileName).ToUpper()))
            If codec Is Nothing Then imgBox.Image.Save(SaveFileDialog1.FileName) Else imgBox.Image.Save(SaveFileDialog1.FileName, codec, Nothing)
            If MsgBox("Results saved as " & SaveFileDialog1.FileName & _
                   vbNewLine & vbNewLine & "Open file?", _
                           MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.Yes Then
                ' Passing a file path to Process.Start opens it with the application associated
                ' with its type.
                System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
            End If
        End If
    End Sub

    Private Sub linklbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linklbl.Click
        ' Opens the page in the default browser.
        Process.Start("http://examplegames.example/")
    End Sub

    Private Sub linkLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkLabel2.Click
        ' Opens the page in the default browser.
        Process.Start("http://kerrypainter.example/")
    End Sub
End Class
