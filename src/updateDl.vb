Imports DotNetRemoting 'para sa dotnetfiledownloader
Imports System.IO 'para sa stream staff

Public Partial Class updatedl
	'initialize
	Dim fd As DotNetFileDownloader
	''' <summary>
	''' Holds which remote file the downloader is fetching; the status handler compares it with the
	''' version-file and archive URLs to tell which finished download it is handling.
	''' </summary>
	Dim fileUrl As String = "http://updates.example/desktopsorter/update.7z"
	Dim localpath As String = Application.StartupPath
	Dim sv_version As String()
	Dim cl_version As String
	''' <summary>
	''' Set only by the check-for-updates button; once true, each Complete event also goes through
	''' the version comparison, but only while fileUrl is still the version-file URL.
	''' </summary>
	Dim versionCheck As Boolean 'This is to fix something in button 1 click # 2
	Dim FileName As String = Nothing
	''' <summary>
	''' True while a message box from the status handler is open, so that status events arriving in
	''' the meantime return at once instead of updating labels or opening more boxes.
	''' </summary>
	Dim wait As Boolean = False
	
	''' <summary>
	''' Becomes true once the update archive has finished downloading.
	''' </summary>
	Public updated As Boolean
	Public Sub New()
		' The Me.InitializeComponent call is required for Windows Forms designer support.
		Me.InitializeComponent()
	End Sub
	
	Private Sub fd_DelegINstance(Message As String, Status As DotNetRemoting.DStatus)
		label1.Text = Message
	End Sub
	
	''' <summary>
	''' Receives every status event from the current downloader and, in order, updates progress,
	''' resets buttons on Complete, Timeout or Aborted, runs the version comparison, reports a
	''' finished archive, and shows the remaining time.
	''' </summary>
	Private Sub fd_UpdateStatusEvent(Message As String, Status As DotNetRemoting.DStatus, FullSize As Long, CurrentBytes As Long, EstimatedTimeLeft As TimeSpan)
		If (wait) Then Exit Sub
		label1.Text = Message + vbLf + Status.ToString
		' A size of 0 or -1 gives no usable total, so the progress bar and byte count are left as
		' they are and no division by zero happens.
		If FullSize <> 0 AndAlso FullSize <> -1 Then
			' For example, 512 of 2048 bytes gives 0.25 times 100, so the bar shows 25.
			Dim Percentage As Integer = ((CurrentBytes / FullSize) * 100)
			progressbar1.Value = Percentage
			label2.Text = CurrentBytes.ToString + " bytes" + " of " + FullSize.ToString + " bytes"
		End If

		If Status = DotNetRemoting.DStatus.Complete OrElse Status = DotNetRemoting.DStatus.Timeout OrElse Status = DotNetRemoting.DStatus.Aborted Then
			progressbar1.Value = 0
			btnStart.Enabled = True
			BtnStop.Enabled = False
			If Status = DotNetRemoting.DStatus.Timeout Then
				If Status <> DotNetRemoting.DStatus.Connecting Then
					If Status <> DotNetRemoting.DStatus.GettingMd5 Then
						If Status <> DotNetRemoting.DStatus.GettingSize Then
							If wait = False Then
								wait = True
								MsgBox("Desktop Sorter can't connect to the update server right now, Please try again later.")
								wait = False
							End If
						End If
					End If
				End If
			End If
		End If
		If versionCheck Then
			If Status = DotNetRemoting.DStatus.Complete Then
				If Status <> DotNetRemoting.DStatus.Timeout Then
					If Status <> DotNetRemoting.DStatus.Deleting Then
						If fileUrl = "http://updates.example/desktopsorter/sv_version" Then
							btnStart.Enabled = True
							BtnStop.Enabled = False
							' The version file was saved to the startup folder under its URL file
							' name, and its first line is the server's version; an empty file
							' makes index 0 throw.
							sv_version = File.ReadAllLines(Application.StartupPath + "\sv_version")
							sv_app_ver.Text = sv_version(0)
							If New Version(cl_app_ver.Text) < New Version(sv_app_ver.Text) Then
								'new version
								lbl_answer.Text = "An update is available."
								Dim askUpdate As MsgBoxResult

								wait = True
								askUpdate = MsgBox("An update is available. Would you like to download it now?", MsgBoxStyle.YesNo)
								Select Case askUpdate
									Case MsgBoxResult.Yes
										' downloadU switches fileUrl to the archive URL, so the
										' Exit Sub keeps this same event from matching the
										' archive-complete check below.
										downloadU()
										wait = False
										Exit Sub
								End Select
								wait = False
							Else
								wait = True
								lbl_answer.Text = "No updates are available"

								MsgBox("No updates are available at this time.")
								wait = False
							End If
						End If
					End If
				End If
			End If
		End If
		

		If Status = DotNetRemoting.DStatus.Complete Then
			If Status <> DotNetRemoting.DStatus.Timeout Then
				If Status <> DotNetRemoting.DStatus.Deleting Then
					If fileUrl = "http://updates.example/desktopsorter/update.7z" Then
						btnStart.Enabled = True
						BtnStop.Enabled = False
						MsgBox("Update download complete! Exit program to install update.")
						updated = True
					End If
				End If
			End If
		End If
		Label3.Text = "Estimated time left"
		Dim timeLeft As String
		timeLeft = EstimatedTimeLeft.ToString
		' TimeSpan text such as 00:01:23.4560000 is cut at the dot, giving 00:01:23.
		Dim dotIndex As Integer = timeLeft.IndexOf("."c)
		If dotIndex >= 0 Then timeLeft = timeLeft.Substring(0, dotIndex)
		Label3.Text = "Estimated time left : " + timeLeft
	End Sub
	
	Sub BtnStartClick(sender As Object, e As EventArgs)
		downloadU() 'helper method
	End Sub
	
	Sub Button1Click(sender As Object, e As EventArgs) 'check for updates
		fileUrl = "http://updates.example/desktopsorter/sv_version"
		localpath = Application.StartupPath
		Try
			If fd IsNot Nothing Then
				fd.Dispose() 'Removes eventhandler
			End If
			' The downloader is given the form, and the new instance replaces the one disposed
			' just above.
			fd = New DotNetFileDownloader(Me)
			fd.URLDownload = fileUrl
			Dim FileName As String = Nothing
			Try
				FileName = Path.GetFileName(fileUrl)
			Catch
			End Try

			' The local file name comes from the URL, so the version file lands in the path that
			' the handler reads.
			fd.LocalFilePath = localPath + "\" + FileName
			AddHandler fd.UpdateStatusEvent,AddressOf Me.fd_UpdateStatusEvent
			fd.Start() 'start download
			btnstart.Enabled = False
			btnstop.Enabled = True
			versionCheck = True
		Catch ex As Exception
			'*Yung try catch na to, para to sa mga error handling
			'pag nag karon ng problema, si ex ang taga labas ng error
			MsgBox (ex.tostring)
		End Try
	End Sub
	
	Sub UpdatedlLoad(sender As Object, e As EventArgs)
		fileUrl = "http://updates.example/desktopsorter/update.7z"
		localpath = Application.StartupPath
		Try
			' The running assembly version goes in cl_app_ver, which is the left side of the
			' version comparison.
			cl_app_ver.Text = My.Application.Info.Version.ToString

			cl_version = My.Application.Info.Version.ToString
		Catch ex As Exception
			MsgBox(ex.ToString)
		End Try
	End Sub
	
	Sub BtnStopClick(sender As Object, e As EventArgs)
		' Works only after a check or a download has created fd.
		fd.Abort() 'just to stop, knock dotnetfiledownloader
	End Sub
	
	Sub BtnCancelClick(sender As Object, e As EventArgs)
		me.close
	End Sub
	
	''' <summary>
	''' Starts the archive download, using the same steps as the version check but without setting
	''' versionCheck.
	''' </summary>
	Sub downloadU()
		Try
			fileUrl = "http://updates.example/desktopsorter/update.7z"
			If fd IsNot Nothing Then
				fd.Dispose() 'Removes eventhandler
			End If
			fd = New DotNetFileDownloader(Me)
			fd.URLDownload = fileUrl
			Try
				FileName = Path.GetFileName(fileUrl)
			Catch
			End Try

			fd.LocalFilePath = localPath + "\" + FileName
			AddHandler fd.UpdateStatusEvent,AddressOf Me.fd_UpdateStatusEvent
			fd.Start() 'start download
			btnstart.Enabled = False
			btnstop.Enabled = True
		Catch ex As Exception
			'*Yung try catch na to, para to sa mga error handling
			'pag nag karon ng problema, si ex ang taga labas ng error
			MsgBox (ex.ToString)
		End Try
	End Sub

End Class
