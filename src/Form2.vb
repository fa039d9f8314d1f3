Imports System.IO
Imports Microsoft.Office.Interop.PowerPoint

Public Class Form2


    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TitleCheck.CheckState = CheckState.Checked
        DescCaptCheck.CheckState = CheckState.Checked
        LocationCheck.CheckState = CheckState.Checked


        'centers form in screen
        Top = My.Computer.Screen.WorkingArea.Height / 2 - Height / 2
        Left = My.Computer.Screen.WorkingArea.Width / 2 - Width / 2
    End Sub

    Private Function exiftool_run(ByVal strFile As String) As String
        Dim ExifProcess As Process = New Process
        Dim ExifStartInfo As ProcessStartInfo = New ProcessStartInfo
        ' A relative path, so exiftool.exe is looked up in the current working directory.
        ExifStartInfo.FileName = Path.Combine(".", "exiftool.exe")
        ExifStartInfo.UseShellExecute = False
        ExifStartInfo.CreateNoWindow = True
        ' The path is quoted so spaces in folder or file names reach exiftool as one argument.
        ExifStartInfo.Arguments = " -charset cp1252 " + """" + strFile + """"
        'This is where it is possible to specify specific tags to extract through exiftool if desired
        'Add them to the end of the arguments section, i.e. -title "-credit" etc.
        ExifStartInfo.RedirectStandardOutput = True
        ExifProcess.EnableRaisingEvents = True
        ExifProcess.StartInfo = ExifStartInfo

        ExifProcess.Start()

        Dim ExifOutput As String
        Dim ExifReader As StreamReader
        Dim line As String

        ExifOutput = ""
        ExifReader = ExifProcess.StandardOutput

        ' Reads standard output until exiftool closes it, so this blocks for each file.
        While ExifReader.EndOfStream = False
            line = ExifReader.ReadLine
            ExifOutput = ExifOutput + line + vbCrLf
        End While
        ExifProcess.WaitForExit()
        ExifProcess.Dispose()

        Return ExifOutput
    End Function

    ''' <summary>
    ''' Output follows the order of checkedFields, then of the name lists, then of the lines. A tag
    ''' that appears twice is added twice.
    ''' </summary>
    Private Function parse(metadata As String, checkedFields As System.Array) As List(Of String)

        ' CR and LF are split separately, and the empty pieces between them are dropped.
        Dim strings As System.Array = metadata.Split(vbNewLine.ToArray(), StringSplitOptions.RemoveEmptyEntries)
        Dim returnStrings As New List(Of String)
        Dim strLocation As String() = {"Location", "City", "State", "Country"}
        Dim strIPTClocation As String() = {"Sub-location", "Province-State", "Country-Primary Location Name"}


        For Each field As Object In checkedFields
            If field = "Location" Then
                For Each locationTag As String In strLocation
                    For Each line As String In strings
                        ' The limit of 2 keeps values that contain colons, such as "12:30:00", in
                        ' one piece.
                        Dim lineComp = Split(line, ":", 2)
                        Dim comp = Trim(lineComp(0))
                        ' StrComp here is an exact, case-sensitive match on the trimmed tag name.
                        If StrComp(comp, locationTag) = 0 Then
                            'code handles the difference between how exiftool handles location given to older versions of powerpoint
                            ' Entries are "Name:" newline value newline, and the value keeps its
                            ' leading space.
                            returnStrings.Add(Trim(lineComp(0)) & ":" & vbNewLine & lineComp(1) & vbNewLine)
                        End If
                    Next
                Next
            ElseIf field = "Sub-Location" Then
                For Each locationTag As String In strIPTClocation
                    For Each line As String In strings
                        Dim lineComp = Split(line, ":", 2)
                        Dim comp = Trim(lineComp(0))
                        If StrComp(comp, locationTag) = 0 Then
                            'code handles the difference between how exiftool handles location given to older versions of powerpoint
                            returnStrings.Add(Trim(lineComp(0)) & ":" & vbNewLine & lineComp(1) & vbNewLine)

                        End If
                    Next
                Next
            Else
                For Each line As String In strings
                    Dim lineComp = Split(line, ":", 2)
                    Dim comp = Trim(lineComp(0))

                    ' Any line named Error replaces the whole result with one "Error" entry. This
                    ' is only checked while matching a field other than the two location groups.
                    If StrComp(comp, "Error") = 0 Then
                        'this function catches a case where a file was selected that contains the header of an image but is not actually one
                        'i.e. a video file or a text file with an image extension on it.
                        Dim returnError As New List(Of String)
                        returnError.Add("Error")
                        Return returnError
                    End If

                    If StrComp(comp, field) = 0 Then
                        'field check by the user is handled here. Meta data that pertains to an unselected field is simply never added

                        returnStrings.Add(Trim(lineComp(0)) & ":" & vbNewLine & lineComp(1) & vbNewLine)

                    End If
                Next
            End If

        Next

        Return returnStrings

    End Function

    Private Function getMetadata(metadata As String) As List(Of String)

        Dim strings As System.Array = metadata.Split(CType(vbNewLine, Char()), StringSplitOptions.RemoveEmptyEntries)
        Dim returnStrings As New List(Of String)
        Dim fields As System.Array

        For Each line As String In strings
            Dim lineComp = Split(line, ":", 2)
            Dim comp = Trim(lineComp(0))
            If StrComp(comp, "XMP Toolkit") = 0 Then
                fields = checkBoxesXMP()
                Return parse(metadata, fields)
            End If

        Next

        For Each line As String In strings
            Dim lineComp = Split(line, ":", 2)
            Dim comp = Trim(lineComp(0))
            If StrComp(comp, "Application Record Version") = 0 Then
                fields = checkBoxesIPTC()
                Return parse(metadata, fields)
            End If

        Next

        fields = checkBoxesEXIF()
        Return parse(metadata, fields)

    End Function

    Private Function checkBoxesXMP() As System.Array
        ' Six slots, 0 to 5. Slots for unchecked boxes and slot 5 stay Nothing and are still
        ' passed to parse.
        Dim xmpNames(5) As String

        If TitleCheck.Checked Then
            xmpNames(0) = "Title"
        End If

        If DescCaptCheck.Checked Then
            xmpNames(1) = "Description"
        End If

        If LocationCheck.Checked Then
            xmpNames(2) = "Location"
        End If

        If KeywordsCheck.Checked Then
            xmpNames(3) = "Subject"
        End If

        If CopyrightCheck.Checked Then
            xmpNames(4) = "Rights"
        End If


        Return xmpNames
    End Function

    Private Function checkBoxesIPTC() As System.Array
        Dim iptcNames(5) As String

        If TitleCheck.Checked Then
            iptcNames(0) = "Object Name"
        End If

        If DescCaptCheck.Checked Then
            iptcNames(1) = "Headline"
        End If

        If LocationCheck.Checked Then
            iptcNames(2) = "Sub-Location"
        End If

        If KeywordsCheck.Checked Then
            iptcNames(3) = "Keywords"
        End If

        If CopyrightCheck.Checked Then
            iptcNames(4) = "Copyright Notice"
        End If


        Return iptcNames

    End Function

    Private Function checkBoxesEXIF() As System.Array

        Dim exifNames(5) As String

        If TitleCheck.Checked Then
            exifNames(0) = "Title"
        End If


        If DescCaptCheck.Checked Then
            exifNames(1) = "Image Description"
        End If

        If LocationCheck.Checked Then
            exifNames(2) = "Location"
        End If

        If KeywordsCheck.Checked Then
            exifNames(3) = "Subject"
        End If

        If CopyrightCheck.Checked Then
            exifNames(4) = "Copyright"
        End If


        Return exifNames

    End Function


    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim fields As String() = {"Image Width", "Image Height"}
        Dim imageFolder As FolderBrowserDialog = Form1.imageFolder
        Dim currentPicture As Shape
        ' PowerPoint is started by its ProgId and shown so the user sees the deck being built.
        Dim PPapp As Microsoft.Office.Interop.PowerPoint.Application = CType(CreateObject("PowerPoint.Application"), Microsoft.Office.Interop.PowerPoint.Application)
        PPapp.Visible = Microsoft.Office.Core.MsoTriState.msoTrue

        Dim pres As Microsoft.Office.Interop.PowerPoint.Presentation = PPapp.Presentations.Add(Microsoft.Office.Core.MsoTriState.msoTrue)
        Dim currSlide As Microsoft.Office.Interop.PowerPoint.Slide

        'create custom layout for each image on a slide
        Dim master As Microsoft.Office.Interop.PowerPoint.Master = pres.SlideMaster
        ' The new layout goes in at index 1, which is what CustomLayouts(1) refers to later.
        master.CustomLayouts.Add(1)
        master.CustomLayouts(1).Name = "MetadataLayout"
        master.Background.Fill.ForeColor.RGB = RGB(0, 0, 0)
        master = Nothing

        Dim imageIndex As Integer = 0

        'the images folder will be passed through a coupe functions as it is defined in form1 which is accesed via the imageFolder object.
        'Information on how the exe works can be found in the ReadMe_v1 file as well as source code in form1.vb
        Dim currentImage As String = Dir(imageFolder.SelectedPath & "\*", FileAttribute.Normal)

        'loop is used to go through each image in folder
        Do While currentImage <> ""

            Dim listExifInput As String = exiftool_run(imageFolder.SelectedPath & "\" & currentImage)

            'the return string from exiftool is mined for the path of the image. The image path is then passed to exiftool which is used to parse the needed data for the slideshow.
            'Each field that was within the checked boxes from form 2 is added to the notes of the slide in the powerpoint


            Dim meta As New List(Of String) 'meta data landing object
            Dim fieldBox As New List(Of String) 'data field landing object

            meta = getMetadata(listExifInput)

            ' parse returns a single "Error" entry for files exiftool could not read as images.
            ' They are skipped without a slide.
            If meta.Count >= 1 AndAlso meta(0) = "Error" Then
                ' Every branch must call Dir() to move to the next file, or the loop never ends.
                currentImage = Dir()
            Else
                fieldBox = parse(listExifInput, fields)
                ' With fewer than two entries a size tag is missing. The file gets no slide and
                ' the loop moves on.
                If fieldBox.Count < 2 Then
                    currentImage = Dir()
                Else
                    ' fieldBox(0) is the width and fieldBox(1) the height only because parse walks
                    ' fields in order, Image Width then Image Height. Each entry looks like "Image
                    ' Width:" newline " 4000", so the number is the last space-separated token.
                    Dim heightComp As System.Array = Split(fieldBox(1), " ")
                    Dim widthComp As System.Array = Split(fieldBox(0), " ")
                    Dim width As Integer = widthComp(widthComp.Length - 1)
                    Dim height As Integer = heightComp(heightComp.Length - 1)

                    ' imageIndex only grows when a slide is made, so slides stay contiguous in
                    ' folder order. CustomLayouts(1) is the layout added above.
                    currSlide = pres.Slides.AddSlide(1 + imageIndex, pres.SlideMaster.CustomLayouts(1))
                    ' Removes the first shape the layout puts on each new slide, leaving only the
                    ' picture.
                    currSlide.Shapes(1).Delete()

                    ' The picture is embedded, not linked. It starts at the pixel size read from
                    ' the metadata, used as points, and is resized and centred below.
                    currentPicture = currSlide.Shapes.AddPicture(imageFolder.SelectedPath & "\" & currentImage, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue, 1, 1, width, height)

                    'image formating, The presentation will orient the image perpendicular to how its relative width and height are handled. Rules are described in ReadMe_v1 file and code is self explanatory
                    currentPicture.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue
                    ' Aspect ratio is locked first, so setting one side rescales the other. Only
                    ' the longer side is checked: a 4000 x 3000 image on a slide W wide becomes W
                    ' x 0.75W.
                    If width >= height Then
                        If width > pres.PageSetup.SlideWidth Then
                            currentPicture.Width = pres.PageSetup.SlideWidth
                        End If
                    Else
                        If height > pres.PageSetup.SlideHeight Then
                            currentPicture.Height = pres.PageSetup.SlideHeight
                        End If
                    End If
                    ' Centring uses the size after any shrinking.
                    currentPicture.Top = (pres.PageSetup.SlideHeight / 2) - (currentPicture.Height / 2)
                    currentPicture.Left = (pres.PageSetup.SlideWidth / 2) - (currentPicture.Width / 2)

                    imageIndex = imageIndex + 1

                    Dim notePageRCT As Shape = currSlide.NotesPage.Shapes(2)

                    For Each line As String In meta
                        ' Each entry already ends in a newline, so the extra vbNewLine leaves a
                        ' blank line between fields.
                        notePageRCT.TextFrame.TextRange.Text = notePageRCT.TextFrame.TextRange.Text & line & vbNewLine

                    Next

                    currentImage = Dir()
                End If
            End If
        Loop

    End Sub

    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click
        Form3.Show()
    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("http://www.imagesociety.example")
    End Sub

    Private Sub BackButton_Click(sender As System.Object, e As System.EventArgs) Handles BackButton.Click
        ' The form is hidden, not closed, so it keeps its checkbox state if shown again.
        Me.Hide()
        Form1.Show()
        Form1.TextBox1.Clear()
    End Sub
End Class
