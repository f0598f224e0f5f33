Imports System.Net
Imports System.IO
Public Class frmMain
    Public gstrFileName As String = ""
    Public gstrMSGBoxTitle As String = "Pen Upload Utility"
    ''' <summary>
    ''' Read once when the form is built. File names are appended to it directly, so the setting
    ''' must end with a path separator.
    ''' </summary>
    Public gstrZipPath As String = System.Configuration.ConfigurationSettings.AppSettings("ZipPath")

 
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            'Get Pdf file name from command line argument
            If Environment.GetCommandLineArgs.Count <> 1 Then
                ' Index 0 is the program path, so any extra argument means the PDF path is at
                ' index 1. With no argument the name stays "" and the existence check below fails.
                gstrFileName = Environment.GetCommandLineArgs(1) 'it is 0 by default 1 for first argument
            End If

          
         
            'Set the version in the status bar
            ToolStripStatusLabel1.Text = "Version: " & Me.ProductVersion

            
            'Test for file existance
            If Not File.Exists(gstrFileName) Then
                ' End stops the process at once, without running form closing events.
                UpdateListBox("Livescribe PDF not Found")
                MsgBox("Livescribe PDF not Found", MsgBoxStyle.Exclamation, gstrMSGBoxTitle)
                End ' Exit using end
            End If

            'Make sure the directory exists
            If Not Directory.Exists(gstrZipPath) Then
                'Create path If neccessary
                Directory.CreateDirectory(gstrZipPath)
            End If

            'Delete any existing files
            Dim strFile As String = ""
            For Each strFile In Directory.GetFiles(gstrZipPath)
                ' Any file whose full path contains ".zip" is kept; everything else goes,
                ' including earlier copies of the PDF and rater .log files. WriteExportFile only
                ' appends, so without this a log would carry lines from earlier sessions.
                If InStr(strFile, ".zip") = 0 Then
                    File.Delete(strFile)
                End If
            Next

            Dim strFilename As String = System.IO.Path.GetFileName(gstrFileName)

            lstStatus.Items.Clear()
            lstStatus.Refresh()
            lblFileName.Text = "File to upload: " & strFilename
            UpdateListBox("File to upload:" & strFilename)

            ' Defaults the visit date to today in the current culture's short date format.
            txtVisitDate.Text = Now.ToShortDateString
            MonthCalendar1.Visible = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, gstrMSGBoxTitle)
            UpdateListBox(ex.Message)
        End Try
    End Sub
    Private Delegate Sub UpdateListboxDelegate(ByVal s As String)
    ''' <summary>
    ''' May be called from any thread. Off the UI thread it re-posts itself with BeginInvoke and
    ''' returns at once.
    ''' </summary>
    Private Sub UpdateListBox(ByVal s As String)
        'Thread safe Call-Back updates the form with a messages
        'regarding the progress of the file upload
        If InvokeRequired Then
            BeginInvoke(New UpdateListboxDelegate(AddressOf UpdateListBox), New Object() {s})
        Else
            'Save Current Listbox Contents
            Dim i As Integer = 0
            Dim iCount As Integer = 0
            Dim arrStatus(iCount) As String

            For i = 0 To lstStatus.Items.Count - 1
                ReDim Preserve arrStatus(iCount)
                arrStatus(iCount) = lstStatus.Items(i).ToString
                iCount += 1
            Next
            ' CLear listbox
            lstStatus.Items.Clear()
            ' The list is rebuilt in order with empty entries dropped. With no items, arrStatus
            ' keeps its single unused slot and is skipped.
            If iCount > 0 Then
                'Restore listbox
                For i = 0 To UBound(arrStatus)
                    If arrStatus(i) <> "" Then
                        lstStatus.Items.Add(arrStatus(i))
                    End If
                Next
            End If

            'reload passed message
            lstStatus.Items.Add(s)
            lstStatus.Refresh()
            Me.Refresh()
            ' Lets the message paint while long work, such as the upload, is still running on the
            ' UI thread.
            Application.DoEvents()
        End If
    End Sub
    Public Function UploadFileOld(ByVal strFileToUpload As String, ByVal strUploadPath As String, ByVal strUserName As String, ByVal strPassword As String) As Boolean

        ' Create request and credentials

        UpdateListBox("1")

        Dim firequest As FtpWebRequest = WebRequest.Create(strUploadPath)

        'upload file
        firequest.Method = "STOR"
        firequest.UsePassive = True
        firequest.Proxy = Nothing
        firequest.Credentials = New NetworkCredential(strUserName, strPassword)
      
        'Create Stream for file to be uploaded
        Dim uploadFileInfo As New FileInfo(strFileToUpload)

        'Read file to be uploaded into a byte array
        Dim tmpContents(CInt(uploadFileInfo.Length) - 1) As Byte

        ' create stream for putting data
        UpdateListBox("2")

        firequest.KeepAlive = True
        Using fileStream As FileStream = uploadFileInfo.OpenRead
            'copy the file stream into our empty byte array
            fileStream.Read(tmpContents, 0, Convert.ToInt32(uploadFileInfo.Length))
        End Using

        ' write our filestream over to the webrequest stream
        UpdateListBox("3")

        'upload file 
        Using s As Stream = firequest.GetRequestStream
            s.Write(tmpContents, 0, tmpContents.Length)
        End Using

        'close response!
        
        UpdateListBox("4")
        Dim fiResponse As FtpWebResponse = DirectCast(firequest.GetResponse(), FtpWebResponse)
        fiResponse.Close()

        'clean up
        firequest = Nothing
        UpdateListBox("5")
        Return True

    End Function

    ''' <summary>
    ''' The calendar appears on focus and hides again once a date is picked.
    ''' </summary>
    Private Sub txtVisitDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVisitDate.GotFocus
        MonthCalendar1.Visible = True
    End Sub

    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        Me.txtVisitDate.Text = e.Start.ToShortDateString
        MonthCalendar1.Visible = False
    End Sub

    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        
        Try

            'Test for required field values
            If txtProtocol.Text = "" Or txtRaterIntitials.Text = "" Or txtSubjectNumber.Text = "" Or txtVisitDate.Text = "" Or txtVisitNumber.Text = "" Then
                ' Only empty strings are rejected; a field holding just spaces passes.
                MsgBox("All fields are required.", MsgBoxStyle.Exclamation, gstrMSGBoxTitle)
                UpdateListBox("All fields are required")
                Exit Sub
            End If

            ' Each call opens and closes the rater's log again. All five lines must be written
            ' before the zip is built, because the zip picks up the log file. A log left by an
            ' earlier click is removed first, so the zip holds this upload's values alone.
            File.Delete(gstrZipPath & txtRaterIntitials.Text & ".log")
            WriteExportFile("Protocol: " & txtProtocol.Text, txtRaterIntitials.Text)
            WriteExportFile("Rater Initials: " & txtRaterIntitials.Text, txtRaterIntitials.Text)
            WriteExportFile("Subject Number: " & txtSubjectNumber.Text, txtRaterIntitials.Text)
            WriteExportFile("Visit Date: " & txtVisitDate.Text, txtRaterIntitials.Text)
            WriteExportFile("Visit Number: " & txtVisitNumber.Text, txtRaterIntitials.Text)

            Dim strpath As String = AppDomain.CurrentDomain.BaseDirectory
            strpath = strpath.Substring(0, strpath.LastIndexOf(Path.DirectorySeparatorChar))

            
            'Setup forlder names
            Dim strZipFileName As String
            ' The name below is Protocol_Rater_Subject_Visit_Date_yyyyMMddHHmmss.pdf, with "/" in
            ' the date turned into "-". A short date in a culture with another separator keeps
            ' that separator. The timestamp to the second keeps repeated uploads from overwriting
            ' each other's copies.
            Dim strfilename As String = Path.GetFileName(gstrFileName)

            'create new file name
            strfilename = txtProtocol.Text & "_" & txtRaterIntitials.Text & "_" & txtSubjectNumber.Text & "_" & txtVisitNumber.Text & "_" & Replace(txtVisitDate.Text, "/", "-") & "_" & Now.ToString("yyyyMMddHHmmss") & ".pdf"

            'Copy PDFFile to a new file name
            File.Copy(gstrFileName, gstrZipPath & strfilename, True)


            'Setup file name and path
            strZipFileName = gstrZipPath & Replace(strfilename, ".pdf", ".zip")

            'create zip file
            UpdateListBox("Creating zip file")

            Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile()
                ' An empty directory name puts both entries at the root of the zip.
                zip.AddFile(gstrZipPath & strfilename, "")
                zip.AddFile(gstrZipPath & txtRaterIntitials.Text & ".log", "")
                zip.Save(strZipFileName)
            End Using

            'Set the file name for upload
            strfilename = strZipFileName
            strfilename = Path.GetFileName(strfilename)

            'Upload pen file
            UpdateListBox("starting upload of file " & strfilename)

            ' upload file
            If File.Exists(gstrFileName) = True Then

                Dim strUploadPath As String = System.Configuration.ConfigurationSettings.AppSettings("UploadFilePath")
                UploadFile(strZipFileName, strUploadPath, System.Configuration.ConfigurationSettings.AppSettings("UploadFilePathUID"), System.Configuration.ConfigurationSettings.AppSettings("UploadFilePathPwd"))
                UpdateListBox("Uploaded finished for " & strfilename)
            End If

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, gstrMSGBoxTitle)

            UpdateListBox(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Sends the file with HTTP PUT to strUrl plus "/" plus the file's name, using the given
    ''' credentials.
    ''' </summary>
    Public Function UploadFile(ByVal strFileToUpload As String, ByVal strUrl As String, ByVal strUserName As String, ByVal strPassword As String) As Boolean
        Dim fs As System.IO.FileStream = Nothing
        Try
            Dim uri As String = strUrl
            Dim port As String = ""

            If port <> "" Then
                Dim tmpURI As Uri = New Uri(uri)
                Dim uriHost As String = tmpURI.Host

                uri = uri.Replace(uriHost, uriHost & ":" & port)
            End If

            'make sure URL ends with the file name you are uploading
            uri = uri.TrimEnd(New Char() {"/"c}) & "/" & Path.GetFileName(strFileToUpload)


            Dim req As System.Net.HttpWebRequest = WebRequest.Create(uri)

            req.Credentials = New NetworkCredential(strUserName, strPassword)

            req.Method = "PUT"

            Dim stream As System.IO.Stream
            Dim buffer() As Byte
            Dim bytesread As Integer

            'can be changed to 2^31 for larger files
            Dim chunksize As Int64 = 1024

            'get the file length for ContentLength
            Dim filelength As Int64 = My.Computer.FileSystem.GetFileInfo(strFileToUpload).Length

            ' Sent whole with its ContentLength, not chunked: a chunked request that also has a
            ' length can hang on its last write under Mono.
            req.ContentLength = filelength
            req.SendChunked = False
            req.Headers.Add("Translate: f")
            req.AllowWriteStreamBuffering = True

            'Get the reqeust stream
            stream = req.GetRequestStream
            fs = New IO.FileStream(strFileToUpload, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ReDim buffer(chunksize - 1)
            bytesread = 0

            Dim size As Long = 0

            'loop through file to upload data into the requestStream
            Do
                ' Reads at most 1024 bytes per pass. For example, a 10,000 byte file takes nine
                ' full reads and a tenth of 784 bytes, then a read of 0 ends the loop.
                bytesread = fs.Read(buffer, 0, buffer.Length)
                If bytesread > 0 Then
                    size += bytesread
                    stream.Write(buffer, 0, bytesread)
                End If
            Loop While bytesread > 0

            stream.Close()
            stream.Dispose()
            stream = Nothing
            fs.Close()
            fs.Dispose()
            fs = Nothing

            'Here you get the return value from the server
            Dim response As HttpWebResponse
            response = req.GetResponse()

            'check the StatusCode for "Created"
            Dim sCode As HttpStatusCode
            sCode = response.StatusCode
            response.Close()

            ' Success needs every byte of the file written and a 201 Created reply. A 200 or 204
            ' reply shows the failure message. An error status makes GetResponse throw, which ends
            ' in the Catch.
            If size = filelength AndAlso sCode = HttpStatusCode.Created Then
                MsgBox("The file has uploaded successfully!", MsgBoxStyle.OkOnly, gstrMSGBoxTitle)
                UpdateListBox("The file has uploaded successfully!")
            Else
                MsgBox("The file did not upload successfully. Upload Failed!!", MsgBoxStyle.OkOnly, gstrMSGBoxTitle)
                UpdateListBox("The file did not upload successfully. Upload Failed!!")
            End If

            ' Returns True whenever a response arrives, whatever its status. Returns False only
            ' when an exception is caught.
            Return True
        Catch ex As Exception
            ' Releases the zip when a read or write fails before it is closed above.
            If fs IsNot Nothing Then fs.Close()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, gstrMSGBoxTitle)
            UpdateListBox(ex.Message)

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Appends one line to &lt;ZipPath&gt;&lt;rater&gt;.log, creating the file if needed.
    ''' </summary>
    Public Sub WriteExportFile(ByVal strLine As String, ByVal strRater As String)
        Dim strpath As String = AppDomain.CurrentDomain.BaseDirectory
        strpath = strpath.Substring(0, strpath.LastIndexOf(Path.DirectorySeparatorChar))

        ' Open the log file to append to. 
        Dim sw As StreamWriter = File.AppendText(gstrZipPath & strRater & ".log")
        sw.WriteLine(strLine)
        ' Close the stream:
        sw.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        End
    End Sub
End Class
