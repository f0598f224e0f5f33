''' <summary>
''' Drives frmMain through the Helpers module. WithForm opens the form in the test process, Control
''' finds controls by name, ClosingBoxes closes and counts the message boxes an action opens, and
''' StatusLines reads the status list. The visit-date test checks that focusing the date box shows
''' the calendar and that picking a day fills the box. The upload tests fill the fields, click
''' Upload and read the zip kept under the stubs' uploads folder, or check that an empty field or a
''' refused login stops the upload. The FTP test calls UploadFileOld against a local server and
''' compares the stored bytes.
''' </summary>
Public Class VisitDateTests
    <Fact>
    Public Sub FocusShowsTheCalendarAndAPickedDateFillsTheField()
        Dim dir As String = NewFolder()
        WithForm(dir, dir & "pen.pdf", Sub(form)
            Dim calendar As MonthCalendar = Control(Of MonthCalendar)(form, "MonthCalendar1")
            Dim visitDate As TextBox = Control(Of TextBox)(form, "txtVisitDate")
            ' The calendar stays hidden until the date box gets focus, and DoEvents lets the focus
            ' events run before the check.
            Assert.False(calendar.Visible)
            visitDate.Focus()
            Application.DoEvents()
            Assert.True(calendar.Visible)

            ' Raises DateSelected as the calendar does when a day is clicked.
            Dim picked As New Date(2026, 3, 4)
            ' OnDateSelected is protected, so reflection raises the event with the same one-day
            ' range a click gives.
            GetType(MonthCalendar).GetMethod("OnDateSelected", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(calendar, {New DateRangeEventArgs(picked, picked)})
            ' The expected text uses ToShortDateString, so it follows the current culture rather
            ' than a fixed pattern.
            Assert.Equal(picked.ToShortDateString, visitDate.Text)
            Assert.False(calendar.Visible)
        End Sub)
    End Sub
End Class

Public Class UploadTests
    Private ReadOnly uploads As String = Stubs & "http/uploads/"
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder and PDF.
    ''' </summary>
    Private ReadOnly dir As String = NewFolder()
    Private ReadOnly pdf As String = dir & "pen.pdf"
    Private ReadOnly pdfBytes As Byte() = {37, 80, 68, 70, 45, 49, 46, 52, 0, 255}

    Public Sub New()
        File.WriteAllBytes(pdf, pdfBytes)
    End Sub

    ''' <summary>Fills the five fields, clicks Upload File once per subject number in one session and returns the status lines; one box a click is closed.</summary>
    Private Function ClickUpload(ByVal ParamArray subjectNumbers As String()) As List(Of String)
        Dim status As List(Of String) = Nothing
        WithForm(dir & "zips/", pdf, Sub(form)
            Control(Of TextBox)(form, "txtProtocol").Text = "P1"
            Control(Of TextBox)(form, "txtRaterIntitials").Text = "RT"
            Control(Of TextBox)(form, "txtVisitDate").Text = "12/15/2026"
            Control(Of TextBox)(form, "txtVisitNumber").Text = "V3"
            For Each subjectNumber As String In subjectNumbers
                Control(Of TextBox)(form, "txtSubjectNumber").Text = subjectNumber
                ' Each click must open exactly one message box, whether it succeeds or fails, and
                ' ClosingBoxes closes that box so the click returns.
                Assert.Equal(1, ClosingBoxes(AddressOf Control(Of Button)(form, "btnUpload").PerformClick))
            Next
            status = StatusLines(form)
        End Sub)
        Return status
    End Function

    <Fact>
    Public Sub UploadSendsTheRenamedPdfAndTheLogInOneZip()
        Dim before As String() = Directory.GetFiles(uploads)
        ' A second click in the same session sends a log of its own values only.
        Assert.Contains("The file has uploaded successfully!", ClickUpload("S1", "S2"))

        ' Only files that are new since the test began count, and Single fails unless exactly one
        ' of them holds the second subject number.
        Dim zip As String = Directory.GetFiles(uploads).Except(before).Single(Function(file) file.Contains("_S2_"))
        Dim name As String = Path.GetFileNameWithoutExtension(zip)
        ' For example, the fields P1, RT, S2, V3 and 12/15/2026 give P1_RT_S2_V3_12-15-2026
        ' followed by fourteen digits.
        Assert.Matches("^P1_RT_S2_V3_12-15-2026_\d{14}$", name)
        Using archive As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(zip)
            Assert.Equal({name & ".pdf", "RT.log"}, archive.EntryFileNames.OrderBy(Function(entry) entry).ToArray())
            Dim pdfCopy As New MemoryStream(), log As New MemoryStream()
            archive(name & ".pdf").Extract(pdfCopy)
            archive("RT.log").Extract(log)
            Assert.Equal(pdfBytes, pdfCopy.ToArray())
            ' Line breaks become bars so the check does not depend on the platform's newline, and
            ' the trailing bar means the last line ends with a newline too.
            Assert.Equal("Protocol: P1|Rater Initials: RT|Subject Number: S2|Visit Date: 12/15/2026|Visit Number: V3|",
                         Text.Encoding.UTF8.GetString(log.ToArray()).Replace(Environment.NewLine, "|"))
        End Using
    End Sub

    ' The paths the upload rests on: a missing field and a server that refuses the login.

    <Fact>
    Public Sub AnEmptyFieldStopsTheUploadWithABox()
        Dim before As String() = Directory.GetFiles(uploads)
        Assert.Equal("All fields are required", ClickUpload("").Last())
        ' Neither a local zip nor an upload may appear when a field is empty.
        Assert.Empty(Directory.GetFiles(dir & "zips/"))
        Assert.Equal(before, Directory.GetFiles(uploads))
    End Sub

    <Fact>
    Public Sub ARefusedLoginShowsTheServersError()
        WithForm(dir & "zips/", pdf, Sub(form)
            ' Starting at True proves that the False checked below came from UploadFile.
            Dim sent As Boolean = True
            Assert.Equal(1, ClosingBoxes(Sub() sent = form.UploadFile(pdf, ConfigurationManager.AppSettings("UploadFilePath"), "penupload", "wrong")))
            Assert.False(sent)
            Assert.Contains(StatusLines(form), Function(line) line.Contains("(401) Unauthorized"))
            Assert.DoesNotContain("The file has uploaded successfully!", StatusLines(form))
        End Sub)
    End Sub
End Class

Public Class FtpUploadTests
    <Fact>
    Public Sub UploadFileOldStoresTheFileOnTheFtpServer()
        Dim file As String = NewFolder() & "pen.pdf"
        Dim bytes(4999) As Byte
        Call New Random().NextBytes(bytes)
        IO.File.WriteAllBytes(file, bytes)
        ' A fresh name stops files left by earlier runs in the shared stubs folder from matching.
        Dim name As String = Guid.NewGuid().ToString("N") & ".pdf"
        Using form As New PenUploadUtility.frmMain
            Assert.True(form.UploadFileOld(file, "ftp://127.0.0.1:2121/" & name, "penupload", "penupload"))
            Assert.Equal({"1", "2", "3", "4", "5"}, StatusLines(form))
        End Using
        Assert.Equal(bytes, IO.File.ReadAllBytes(Stubs & "ftp/" & name))
    End Sub
End Class
