''' <summary>Runs the program's own forms as it joins them, through its default instances.</summary>
Public Class FormsTests
    Implements IDisposable

    ''' <summary>
    ''' The program's default-instance collection, whose form properties build a new form when read
    ''' after being set to Nothing, which Dispose relies on.
    ''' </summary>
    Private ReadOnly forms As MetaShotppt.My.MyProject.MyForms = MetaShotppt.My.MyProject.Forms

    Private Sub GoOn(folder As String)
        ' Form1 is shown first because Button.PerformClick raises Click only when the button can
        ' be selected, and that needs a visible form.
        forms.Form1.Show()
        ' Both values are set directly in place of Button1, whose ShowDialog would block the test.
        forms.Form1.imageFolder.SelectedPath = folder
        forms.Form1.TextBox1.Text = folder
        forms.Form1.Button2.PerformClick()
    End Sub

    <Fact>
    Public Sub NextShowsForm2AndStartOverComesBackKeepingTheTicks()
        GoOn(Path.GetTempPath())
        Assert.False(forms.Form1.Visible)
        Assert.True(forms.Form2.Visible)
        Assert.True(forms.Form2.TitleCheck.Checked And forms.Form2.DescCaptCheck.Checked And forms.Form2.LocationCheck.Checked)
        Assert.False(forms.Form2.KeywordsCheck.Checked Or forms.Form2.CopyrightCheck.Checked)

        ' Back only hides Form2, so the same default instance comes back after GoOn and this box
        ' must still be unticked.
        forms.Form2.TitleCheck.Checked = False
        forms.Form2.BackButton.PerformClick()
        Assert.False(forms.Form2.Visible)
        Assert.True(forms.Form1.Visible)
        Assert.Equal("", forms.Form1.TextBox1.Text)

        GoOn(Path.GetTempPath())
        Assert.False(forms.Form2.TitleCheck.Checked)
    End Sub

    <Fact>
    Public Sub SmallPictureShowsHelp()
        forms.Form2.Show()
        ' PictureBox has no PerformClick, so the protected Control.OnClick is invoked by
        ' reflection to raise its Click event.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(forms.Form2.PictureBox2, {EventArgs.Empty})
        Assert.True(forms.Form3.Visible)
    End Sub

    ''' <summary>Makes a folder of two XMP-tagged pictures, an IPTC-tagged one, an EXIF-tagged one,
    ''' an empty .jpg and a .txt file, ticks the fields and clicks Create Slideshow; returns what
    ''' the PowerPoint stand-in wrote.</summary>
    Private Function CreateSlideshow(title As Boolean, keywordsAndCopyright As Boolean) As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Picture(folder, "wide.jpg", 2000, 1000, "-XMP-dc:Title=Harbour -XMP-dc:Description=Boats -XMP-photoshop:City=Bergen -XMP-dc:Subject=boats -XMP-dc:Rights=CC-BY")
        Picture(folder, "tall.jpg", 300, 900, "-XMP-dc:Title=Tower")
        Picture(folder, "iptc.jpg", 300, 200, "-IPTC:ObjectName=Pier -IPTC:Headline=Ships -IPTC:Sub-location=Quay -IPTC:Province-State=Vestland -IPTC:Country-PrimaryLocationName=Norway -IPTC:CopyrightNotice=Ann")
        Picture(folder, "exif.jpg", 300, 200, "-EXIF:ImageDescription=Dock -EXIF:Copyright=Bob")
        File.WriteAllBytes(Path.Combine(folder, "empty.jpg"), {})
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "no picture")

        GoOn(folder)
        forms.Form2.TitleCheck.Checked = title
        forms.Form2.KeywordsCheck.Checked = keywordsAndCopyright
        forms.Form2.CopyrightCheck.Checked = keywordsAndCopyright
        Dim deck As New StringWriter
        Dim console = System.Console.Out
        ' The stub writes each deck change to the console, so output is captured here, and Finally
        ' restores it even if the click throws.
        System.Console.SetOut(deck)
        Try
            forms.Form2.Button2.PerformClick()
        Finally
            System.Console.SetOut(console)
        End Try
        Directory.Delete(folder, True)
        ' Picture shapes are named with their full path, so the folder prefix is stripped to let
        ' assertions name files alone.
        Return deck.ToString().Replace(folder & "\", "")
    End Function

    Private Shared Sub Picture(folder As String, name As String, width As Integer, height As Integer, tags As String)
        Using image As New Bitmap(width, height)
            image.Save(Path.Combine(folder, name), ImageFormat.Jpeg)
        End Using
        ' exiftool must be on the PATH, and waiting for it makes sure the tags are written before
        ' the folder is used.
        Process.Start("exiftool", "-overwrite_original " & tags & " " & Path.Combine(folder, name)).WaitForExit()
    End Sub

    <Fact>
    Public Sub CreateSlideshowMakesASlideForEachPictureWithTheTickedFields()
        Dim deck = CreateSlideshow(True, False)
        ' Counts the slides added: the four tagged JPEGs give four, and empty.jpg and notes.txt
        ' give none.
        Assert.Equal(4, deck.Split({"added with layout"}, StringSplitOptions.None).Length - 1)
        ' wide.jpg is 2:1, so width bounds it on the slide: 960 x 480, top (540 - 480) / 2 = 30;
        ' tall.jpg is 1:3, so height bounds it: 180 x 540, left (960 - 180) / 2 = 390.
        Assert.Contains(": picture wide.jpg, 960 x 480 at left 0, top 30" & Environment.NewLine, deck)
        Assert.Contains(": picture tall.jpg, 180 x 540 at left 390, top 0" & Environment.NewLine, deck)
        Assert.DoesNotContain("empty.jpg", deck)
        Assert.DoesNotContain("notes.txt", deck)
        ' The stub writes CR and LF as \r and \n, so each field shows as its label and a colon,
        ' then the value after a space, then a blank line.
        Assert.Contains("Title:\r\n Harbour\r\n\r\nDescription:\r\n Boats\r\n\r\nCity:\r\n Bergen\r\n\r\n""", deck)
        Assert.Contains("notes: notes body ""Title:\r\n Tower\r\n\r\n""", deck)
        Assert.Contains("notes: notes body ""Object Name:\r\n Pier\r\n\r\nHeadline:\r\n Ships\r\n\r\nSub-location:\r\n Quay\r\n\r\nProvince-State:\r\n Vestland\r\n\r\nCountry-Primary Location Name:\r\n Norway\r\n\r\n""", deck)
        Assert.Contains("notes: notes body ""Image Description:\r\n Dock\r\n\r\n""", deck)
    End Sub

    <Fact>
    Public Sub CreateSlideshowLeavesOutUntickedFields()
        Dim deck = CreateSlideshow(False, True)
        Assert.Contains("Subject:\r\n boats\r\n\r\n", deck)
        Assert.Contains("Rights:\r\n CC-BY\r\n\r\n", deck)
        Assert.Contains("Copyright Notice:\r\n Ann\r\n\r\n", deck)
        Assert.Contains("Copyright:\r\n Bob\r\n\r\n", deck)
        Assert.DoesNotContain("Title:", deck)
    End Sub

    ''' <summary>
    ''' xUnit runs Dispose after each test, and clearing the default instances disposes them, so the
    ''' next test starts with new forms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        forms.Form1 = Nothing
        forms.Form2 = Nothing
        forms.Form3 = Nothing
    End Sub
End Class
