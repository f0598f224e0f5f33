<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as a child process under the tests' X display, and opens frmMain in the
''' test process itself.
''' </summary>
Module Helpers
    Public ReadOnly Stubs As String = "/tmp/pen-upload-stubs/"

    Public Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "pen-upload-test-" & Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Public Function StartProgram(ByVal workDir As String, ByVal pdf As String) As Process
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(PenUploadUtility.frmMain).Assembly.Location), "PenUploadUtility.exe")
        Return Process.Start(New ProcessStartInfo("mono", """" & exe & """ """ & pdf & """") With {.WorkingDirectory = workDir, .UseShellExecute = False})
    End Function

    ''' <summary>Waits for a shown window with this exact title (Mono names a control's X window after its text).</summary>
    Public Function WaitForWindow(ByVal title As String) As String
        Dim window As String = Xdotool("search --sync --onlyvisible --name ""^" & title & "$""").Split(ControlChars.Lf)(0)
        Assert.True(window <> "", "no window " & title)
        Return window
    End Function

    Public Sub ClickWindow(ByVal window As String)
        Xdotool("mousemove --window " & window & " 5 5 click 1")
    End Sub

    Private Function Xdotool(ByVal args As String) As String
        Dim p As Process = Process.Start(New ProcessStartInfo("timeout", "20 xdotool " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd().Trim()
        p.WaitForExit()
        Return output
    End Function

    ''' <summary>
    ''' Shows frmMain in the test process and runs the action on it. Load takes the runner's first
    ''' argument, the test assembly given by its full path, as its PDF, so the form is then pointed
    ''' at the test's own. Its windows are gone when this returns.
    ''' </summary>
    Public Sub WithForm(ByVal zipPath As String, ByVal pdf As String, ByVal action As Action(Of PenUploadUtility.frmMain))
        Using form As New PenUploadUtility.frmMain With {.gstrZipPath = zipPath}
            form.Show()
            form.gstrFileName = pdf
            action(form)
        End Using
        Application.DoEvents()
    End Sub

    Public Function Control(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Function StatusLines(ByVal form As Form) As List(Of String)
        Return Control(Of ListBox)(form, "lstStatus").Items.Cast(Of Object).Select(Function(item) item.ToString()).ToList()
    End Function

    ''' <summary>Runs the action, closing each message box it opens; returns how many it closed.</summary>
    Public Function ClosingBoxes(ByVal action As Action) As Integer
        Dim closed As Integer = 0
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) Not TypeOf f Is PenUploadUtility.frmMain).ToList()
                                           box.Close()
                                           closed += 1
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return closed
    End Function
End Module
