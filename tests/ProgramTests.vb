''' <summary>
''' The jobs that need the PDF argument or end the process, run as a user runs the program.
''' </summary>
Public Class ProgramTests
    ''' <summary>
    ''' This folder is the program's working directory, so ZipFiles is created and cleared here.
    ''' </summary>
    Private ReadOnly dir As String = NewFolder()
    Private ReadOnly pdf As String = dir & "pen.pdf"

    Public Sub New()
        File.WriteAllText(pdf, "%PDF-1.4")
    End Sub

    ''' <summary>
    ''' Starts the program on the given file and runs the checks, then always ends the process so a
    ''' failed assertion leaves no window running.
    ''' </summary>
    Private Sub WithProgram(ByVal file As String, ByVal action As Action(Of Process))
        Dim program As Process = StartProgram(dir, file)
        Try
            action(program)
        Finally
            If Not program.HasExited Then program.Kill()
            program.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub StartShowsThePdfAndClearsTheZipFolder()
        WithProgram(pdf, Sub(program)
                             WaitForWindow("File to upload: pen.pdf")
                             Assert.True(Directory.Exists(dir & "ZipFiles"))
                         End Sub)
        ' Seeds ZipFiles with a log and a zip, and the second start must remove the log and keep
        ' the zip.
        File.WriteAllText(dir & "ZipFiles/RT.log", "")
        File.WriteAllText(dir & "ZipFiles/sent.zip", "")
        WithProgram(pdf, Sub(program)
                             WaitForWindow("File to upload: pen.pdf")
                             Assert.Equal({dir & "ZipFiles/sent.zip"}, Directory.GetFiles(dir & "ZipFiles"))
                         End Sub)
    End Sub

    <Fact>
    Public Sub AMissingPdfShowsABoxThenEnds()
        WithProgram(dir & "missing.pdf", Sub(program)
                                             WaitForWindow("Pen Upload Utility")
                                             ' The message box is found through its OK button's
                                             ' window, whose title Mono takes from the button
                                             ' text.
                                             ClickWindow(WaitForWindow("OK"))
                                             Assert.True(program.WaitForExit(20000))
                                             ' With a missing PDF, the program ends before it
                                             ' creates ZipFiles.
                                             Assert.False(Directory.Exists(dir & "ZipFiles"))
                                         End Sub)
    End Sub

    <Fact>
    Public Sub CloseEndsTheProgram()
        WithProgram(pdf, Sub(program)
                             ClickWindow(WaitForWindow("Close Upload Program"))
                             Assert.True(program.WaitForExit(20000))
                         End Sub)
    End Sub
End Class
