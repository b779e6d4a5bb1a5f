' Sorts the files at the top level of a chosen folder into subfolders of a destination folder,
' picking each subfolder by file extension from the list files that ModeCheck loads for the
' current mode. Prescan and Rescan match every file against those lists, fill lbFiles with one
' entry per match, and enable the category check boxes that have matches; Prescan also ticks them.
' Button1Click validates the folders and starts Scan, which rebuilds that count for the progress
' bar and moves each file of a ticked category unless its name already exists at the target. Scan
' then writes an INDEX of the destination through UpdateFileIndex and calls Rescan again to report
' what stayed behind. The folders and the fade and simple flags are read from a per-user settings
' file at load and written back on closing, and a timer dims the form while it moves when fade is
' on.
Imports System.IO

Public Partial Class MainForm
    Dim fldrsort As String = ""
    ''' <summary>
    ''' Destination root that Scan builds every target path from; Button1Click sets it from
    ''' sorteddir before each sort, and the folder pickers set it too.
    ''' </summary>
    Dim fldrsorted As String = ""
    Dim dir As String = ""
    ''' <summary>
    ''' Raw lines of the extension lists, comment lines included, as ModeCheck reads them; each
    ''' matcher skips comments and splits the lines itself on every comparison.
    ''' </summary>
    Dim EXTARC(), EXTDSK(), EXTIMG(), EXTMAP(), EXTMEDIA(), EXTSCR(), EXTDOC(), EXTMISC(), EXTVA() As String
    ''' <summary>
    ''' Holds one entry per match, not per file, so a file found in two lists counts twice; its
    ''' count sizes Prog1 and is the total shown in lblFile's "(n/total)" text.
    ''' </summary>
    Dim lbFiles As listbox = New listbox
    ''' <summary>
    ''' Selects the Simple or Advanced lists, where Scan puts application files and how
    ''' UpdateFileIndex lays out the index; it is read from the settings file at load and saved on
    ''' closing.
    ''' </summary>
    Friend simple As Boolean = False
    ''' <summary>
    ''' Text buffer in which UpdateFileIndex builds the index before writing it out; it is cleared
    ''' at the start of each build.
    ''' </summary>
    Public List As TextBox = New TextBox
    ''' <summary>
    ''' Account name without any domain prefix, used to name the per-user settings file beside the
    ''' executable.
    ''' </summary>
    Dim SETTINGSNAME As String = ""
    
    Dim o1 As Boolean = False
    Dim ismousedown As Boolean = False
    Dim mouse1 As Boolean = True
    Public vidaud As Boolean = False
    ''' <summary>
    ''' When True, moving the form starts timer1's dimming effect; saved with the settings.
    ''' </summary>
    Public fade As Boolean = False
    ''' <summary>
    ''' Newline-separated file names gathered by Rescan when its Unsorted flag is True, shown by
    ''' Scan and btnList_Click.
    ''' </summary>
    Dim unsort As TextBox = New TextBox
    
    
    Public Sub New()
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()
    End Sub
    
    ''' <summary>
    ''' Loads the extension lists for the current mode from the Simple or Advanced folder beside the
    ''' executable (Application.StartupPath), whatever the working directory. A missing file throws,
    ''' and each caller reports it through its own Catch. Every scan calls this first, so a change
    ''' to simple is picked up on the next scan.
    ''' Each list line is "extension,subfolder", and lines starting with ";" are skipped.
    ''' </summary>
    Public Sub ModeCheck
        If Not simple Then
            EXTARC = File.ReadAllLines(Application.StartupPath & "\Advanced\EXTARC.DS3")
            EXTDSK = File.ReadAllLines(Application.StartupPath & "\Advanced\EXTDSK.DS3")
            EXTIMG = File.ReadAllLines(Application.StartupPath & "\Advanced\EXTIMG.DS3")
            EXTMAP = File.ReadAllLines(Application.StartupPath & "\Advanced\EXTMAP.DS3")
            EXTMEDIA = File.ReadAllLines(Application.StartupPath & "\Advanced\EXTMEDIA.DS3")
            EXTSCR = File.ReadAllLines(Application.StartupPath & "\Advanced\EXTSCR.DS3")
            EXTDOC = File.ReadAllLines(Application.StartupPath & "\Advanced\EXTDOC.DS3")
            EXTMISC = File.ReadAllLines(Application.StartupPath & "\Advanced\EXTMISC.DS3")
        ElseIf simple
            EXTARC = File.ReadAllLines(Application.StartupPath & "\Simple\EXTARC.DS3")
            EXTDSK = File.ReadAllLines(Application.StartupPath & "\Simple\EXTDSK.DS3")
            EXTIMG = File.ReadAllLines(Application.StartupPath & "\Simple\EXTIMG.DS3")
            EXTMAP = File.ReadAllLines(Application.StartupPath & "\Simple\EXTMAP.DS3")
            EXTMEDIA = File.ReadAllLines(Application.StartupPath & "\Simple\EXTMEDIA.DS3")
            EXTSCR = File.ReadAllLines(Application.StartupPath & "\Simple\EXTSCR.DS3")
            EXTDOC = File.ReadAllLines(Application.StartupPath & "\Simple\EXTDOC.DS3")
            EXTMISC = File.ReadAllLines(Application.StartupPath & "\Simple\EXTMISC.DS3")
        End If
    End Sub
    
    ''' <summary>
    ''' Lists the matching files of folder in lbFiles and sets up the category check boxes: every
    ''' box is first disabled and unticked, then each category with at least one match is enabled
    ''' and ticked, so all found categories start out selected. For example, a folder holding a.exe
    ''' and b.torrent and no listed types ends with only chApp and chTor on and Prog1.Maximum at 2.
    ''' Rescan does the same matching but leaves the ticks alone.
    ''' </summary>
    Public Sub Prescan(ByVal folder As String)
        Try
            ModeCheck()
            ' Every box is cleared first, so categories found in a previously scanned folder don't
            ' stay on for this one.
            chApp.Enabled = False
            chArc.Enabled = False
            chDoc.Enabled = False
            chDsk.Enabled = False
            chImg.Enabled = False
            chMap.Enabled = False
            chMedia.Enabled = False
            chScr.Enabled = False
            chMisc.Enabled = False
            chTor.Enabled = False
            
            chApp.Checked = False
            chArc.Checked = False
            chDoc.Checked = False
            chDsk.Checked = False
            chImg.Checked = False
            chMap.Checked = False
            chMedia.Checked = False
            chScr.Checked = False
            chMisc.Checked = False
            chTor.Checked = False
            
            lbFiles.Items.Clear
            
            ' GetFiles with only a folder returns its top-level files, so subfolders, including
            ' the default "Sorted Files" destination inside the source, are never scanned or
            ' moved.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(folder)
                Dim searchfor As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                
                'Applications
                If searchfor.Extension.toLower = ".exe" Then
                    lbFiles.Items.Add(searchfor.Name)
                    chApp.Enabled = True
                    chApp.Checked = True
                End If
                If searchfor.Extension.ToLower = ".com" Then
                    lbFiles.Items.Add(searchfor.Name)
                    chApp.Enabled = True
                    chApp.Checked = True
                End If
                If searchfor.Extension.ToLower = ".msi" Then
                    lbFiles.Items.Add(searchfor.Name)
                    chApp.Enabled = True
                    chApp.Checked = True
                End If
                
                'extarc
                For Each extarcs As String In EXTARC
                    If extarcs.StartsWith(";") Then Continue For
                    If extarcs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chArc.Enabled = True
                        chArc.Checked = True
                    End If
                Next
                
                'extdoc
                For Each extdocs As String In EXTDOC
                    If extdocs.StartsWith(";") Then Continue For
                    If extdocs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chDoc.Enabled = True
                        chDoc.Checked = True
                    End If
                Next
                
                'extdsk
                For Each extdsks As String In EXTDSK
                    If extdsks.StartsWith(";") Then Continue For
                    If extdsks.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chDsk.Enabled = True
                        chDsk.Checked = True
                    End If
                Next
                
                'extimg
                For Each extimgs As String In EXTIMG
                    If extimgs.StartsWith(";") Then Continue For
                    If extimgs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chImg.Enabled = True
                        chImg.Checked = True
                    End If
                Next
                
                'extmap
                For Each extmaps As String In EXTMAP
                    If extmaps.StartsWith(";") Then Continue For
                    If extmaps.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chMap.Enabled = True
                        chMap.Checked = True
                    End If
                Next
                
                'extmedia
                For Each extmedias As String In EXTMEDIA
                    If extmedias.StartsWith(";") Then Continue For
                    If extmedias.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chMedia.Enabled = True
                        chMedia.Checked = True
                    End If
                Next
                
                'extscr
                For Each extscrs As String In EXTSCR
                    If extscrs.StartsWith(";") Then Continue For
                    If extscrs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chScr.Enabled = True
                        chScr.Checked = True
                    End If
                Next
                
                'Torrents
                If searchfor.Extension.ToLower = ".torrent" Then
                    lbFiles.Items.Add(searchfor.Name)
                    chTor.Enabled = True
                    chTor.Checked = True
                End If
                
                'misc
                For Each extmiscs As String In EXTMISC
                    If extmiscs.StartsWith(";") Then Continue For
                    If extmiscs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chMisc.Enabled = True
                        chMisc.Checked = True
                    End If
                Next
            Next
            
            ' The number of matches, not of files, becomes the progress range; Scan recomputes it
            ' before sorting.
            Prog1.Maximum = lbFiles.Items.Count
            
        Catch ex As Exception
            ' ModeCheck runs before the boxes are reset, so when a list file is missing the boxes
            ' keep their earlier state and only this message appears.
            MsgBox(ex.Message,MsgBoxStyle.Critical,"Desktop Sorter 3 - sorting - Error")
        End Try
    End Sub
    
    
    ''' <summary>
    ''' Moves every top-level file of folder that matches a ticked category into fldrsorted, which
    ''' Button1Click sets beforehand along with resetting Prog1.Value to 0, since each match adds 1.
    ''' Within a file the categories run in a fixed order: applications, EXTARC, EXTDOC, EXTDSK,
    ''' torrent, EXTIMG, EXTMAP, EXTMEDIA, EXTSCR, EXTMISC. The first ticked category that matches
    ''' moves the file, and later matches still count but find the source gone. Any exception jumps
    ''' to the Catch: moves already done stay done, and no index or leftover report follows.
    ''' </summary>
    Public Sub Scan(ByVal folder As String)
        Try
            ModeCheck
            ' Recounts the matches now, so the bar's range covers files added or a mode changed
            ' since the last Prescan.
            Rescan(folder, False)
            ' Set after Rescan so the range equals the matches just listed; each increment below
            ' pairs with one of those entries, so the value stays within the range.
            Prog1.Maximum = lbFiles.Items.Count
            
            'Checking for existing directories
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(folder)
                Dim searchfor As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                
                'Applications
                If chApp.Checked = True Then
                    If Not simple Then 'If ADVANCED mode
                        If searchfor.Extension.ToLower = ".exe" Then
                            ' The words are sought in the full path, so a parent folder named,
                            ' say, "Install Files" sends every .exe and .com in the source to
                            ' installers.
                            If searchfor.FullName.ToLower.Contains("setup") Or searchfor.FullName.ToLower.Contains("install") Then
                                If Not Directory.Exists(fldrsorted & "\applications\installers") Then
                                    Directory.CreateDirectory(fldrsorted & "\applications\installers")
                                End If
                                ' Counted before the existence test so files skipped for a name
                                ' clash still advance the bar.
                                Prog1.Value += 1
                                
                                ' An existing file of that name at the destination is never
                                ' overwritten; the source stays put and the final Rescan lists it
                                ' as not sorted.
                                If Not File.Exists(fldrsorted & "\applications\installers\" & searchfor.Name) Then
                                    ' Shows, for example, "File: a.exe (3/10)" for the third
                                    ' counted match of ten.
                                    lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                    File.Move(searchfor.FullName,fldrsorted & "\applications\installers\" & searchfor.Name)
                                End If
                            Else
                                If Not Directory.Exists(fldrsorted & "\applications\exe") Then
                                    Directory.CreateDirectory(fldrsorted & "\applications\exe")
                                End If
                                Prog1.Value += 1
                                
                                If Not File.Exists(fldrsorted & "\applications\exe\" & searchfor.Name) Then
                                    lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                    File.Move(searchfor.FullName,fldrsorted & "\applications\exe\" & searchfor.Name)
                                End If
                            End If
                        End If
                        
                        If searchfor.Extension.ToLower = ".com" Then
                            If searchfor.FullName.ToLower.Contains("setup") Or searchfor.FullName.ToLower.Contains("install") Then
                                If Not Directory.Exists(fldrsorted & "\applications\installers") Then
                                    Directory.CreateDirectory(fldrsorted & "\applications\installers")
                                End If
                                Prog1.Value += 1
                                
                                If Not File.Exists(fldrsorted & "\applications\installers\" & searchfor.Name) Then
                                    lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                    File.Move(searchfor.FullName,fldrsorted & "\applications\installers\" & searchfor.Name)
                                End If
                            Else
                                If Not Directory.Exists(fldrsorted & "\applications\com") Then
                                    Directory.CreateDirectory(fldrsorted & "\applications\com")
                                End If
                                
                                Prog1.Value += 1
                                
                                If Not File.Exists(fldrsorted & "\applications\com\" & searchfor.Name) Then
                                    lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                    File.Move(searchfor.FullName,fldrsorted & "\applications\com\" & searchfor.Name)
                                End If
                            End If
                        End If
                        ' In Advanced mode a .msi goes to installers whatever its name.
                        If searchfor.Extension.ToLower = ".msi" Then
                            If Not Directory.Exists(fldrsorted & "\applications\installers") Then
                                Directory.CreateDirectory(fldrsorted & "\applications\installers")
                            End If
                            Prog1.Value += 1
                            
                            If Not File.Exists(fldrsorted & "\applications\installers\" & searchfor.Name) Then
                                lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                File.Move(searchfor.FullName,fldrsorted & "\applications\installers\" & searchfor.Name)
                            End If
                        End If
                        
                    ElseIf simple Then 'if SIMPLE mode
                        ' Simple mode puts all three application types into one programs folder
                        ' with no installer split.
                        Select Case searchfor.Extension.ToLower
                            Case ".exe"
                                If Not Directory.Exists(fldrsorted & "\programs") Then
                                    Directory.CreateDirectory(fldrsorted & "\programs")
                                End If
                                Prog1.Value += 1
                                
                                If Not File.Exists(fldrsorted & "\programs\" & searchfor.Name) Then
                                    lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                    File.Move(searchfor.FullName,fldrsorted & "\programs\" & searchfor.Name)
                                End If
                            Case ".com"
                                If Not Directory.Exists(fldrsorted & "\programs") Then
                                    Directory.CreateDirectory(fldrsorted & "\programs")
                                End If
                                Prog1.Value += 1
                                
                                If Not File.Exists(fldrsorted & "\programs\" & searchfor.Name) Then
                                    lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                    File.Move(searchfor.FullName,fldrsorted & "\programs\" & searchfor.Name)
                                End If
                            Case ".msi"
                                If Not Directory.Exists(fldrsorted & "\programs") Then
                                    Directory.CreateDirectory(fldrsorted & "\programs")
                                End If
                                Prog1.Value += 1
                                
                                If Not File.Exists(fldrsorted & "\programs\" & searchfor.Name) Then
                                    lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                    File.Move(searchfor.FullName,fldrsorted & "\programs\" & searchfor.Name)
                                End If
                        End Select
                    End If
                End If
                
                'extarc
                If chArc.Checked = True Then
                    
                    ' Each list category follows the same steps: match the first field, build the
                    ' target from the second field under fldrsorted, count, then move. A matching
                    ' line must contain a comma, or Split(",")(1) throws and the Catch ends the
                    ' sort.
                    For Each extarcs As String In EXTARC
                        If extarcs.StartsWith(";") Then Continue For
                        If extarcs.Split(",")(0) = searchfor.Extension.ToLower Then
                            If Not Directory.Exists(fldrsorted & "\" & extarcs.Split(",")(1)) Then
                                ' Directory.CreateDirectory also makes any missing parent folders,
                                ' so the second field may hold a nested path such as images\jpg.
                                Directory.CreateDirectory(fldrsorted & "\" & extarcs.Split(",")(1))
                            End If
                            Prog1.Value += 1
                            
                            ' The source test is needed because an earlier category or an earlier
                            ' line of this list may already have moved this file; File.Move on a
                            ' missing source would throw and stop the sort.
                            If File.Exists(searchfor.FullName) And Not File.Exists(fldrsorted & "\" & extarcs.Split(",")(1) & "\" & searchfor.Name) Then
                                lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                File.Move(searchfor.FullName,fldrsorted & "\" & extarcs.Split(",")(1) & "\" & searchfor.Name)
                            End If
                        End If
                    Next
                    
                End If
                
                'extdoc
                If chDoc.Checked = True Then
                    For Each extdocs As String In EXTDOC
                        If extdocs.StartsWith(";") Then Continue For
                        If extdocs.Split(",")(0) = searchfor.Extension.ToLower Then
                            
                            If Not Directory.Exists(fldrsorted & "\" & extdocs.Split(",")(1)) Then
                                Directory.CreateDirectory(fldrsorted & "\" & extdocs.Split(",")(1))
                            End If
                            Prog1.Value += 1
                            
                            If File.Exists(searchfor.FullName) And Not File.Exists(fldrsorted & "\" & extdocs.Split(",")(1) & "\" & searchfor.Name) Then
                                lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                File.Move(searchfor.FullName,fldrsorted & "\" & extdocs.Split(",")(1) & "\" & searchfor.Name)
                            End If
                            
                        End If
                    Next
                End If
                
                'extdsk
                
                If chDsk.Checked = True Then
                    For Each extdsks As String In EXTDSK
                        If extdsks.StartsWith(";") Then Continue For
                        If extdsks.Split(",")(0) = searchfor.Extension.ToLower Then
                            
                            If Not Directory.Exists(fldrsorted & "\" & extdsks.Split(",")(1)) Then
                                Directory.CreateDirectory(fldrsorted & "\" & extdsks.Split(",")(1))
                            End If
                            Prog1.Value += 1
                            
                            If File.Exists(searchfor.FullName) And Not File.Exists(fldrsorted & "\" & extdsks.Split(",")(1) & "\" & searchfor.Name) Then
                                lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                File.Move(searchfor.FullName,fldrsorted & "\" & extdsks.Split(",")(1) & "\" & searchfor.Name)
                            End If
                            
                        End If
                    Next
                    
                End If
                
                'torrent
                
                If chTor.Checked = True Then
                    ' Torrents use a fixed target, torrents\torrent, in both modes rather than a
                    ' list entry.
                    If searchfor.Extension.ToLower = ".torrent" Then
                        
                        If Not Directory.Exists(fldrsorted & "\torrents\torrent") Then
                            Directory.CreateDirectory(fldrsorted & "\torrents\torrent")
                        End If
                        Prog1.Value += 1
                        
                        If Not File.Exists(fldrsorted & "\torrents\torrent\" & searchfor.Name) Then
                            File.Move(searchfor.FullName,fldrsorted & "\torrents\torrent\" & searchfor.Name)
                            lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                        End If
                        
                    End If
                End If
                
                'extImg
                
                If chImg.Checked = True Then
                    For Each extimgs As String In EXTIMG
                        If extimgs.StartsWith(";") Then Continue For
                        If extimgs.Split(",")(0) = searchfor.Extension.ToLower Then
                            
                            If Not Directory.Exists(fldrsorted & "\" & extimgs.Split(",")(1)) Then
                                Directory.CreateDirectory(fldrsorted & "\" & extimgs.Split(",")(1))
                            End If
                            Prog1.Value += 1
                            
                            If File.Exists(searchfor.FullName) And Not File.Exists(fldrsorted & "\" & extimgs.Split(",")(1) & "\" & searchfor.Name) Then
                                lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                File.Move(searchfor.FullName,fldrsorted & "\" & extimgs.Split(",")(1) & "\" & searchfor.Name)
                            End If
                            
                        End If
                    Next
                    
                End If
                
                'extMap
                If chMap.Checked = True Then
                    For Each extmaps As String In EXTMAP
                        If extmaps.StartsWith(";") Then Continue For
                        If extmaps.Split(",")(0) = searchfor.Extension.ToLower Then
                            
                            If Not Directory.Exists(fldrsorted & "\" & extmaps.Split(",")(1)) Then
                                Directory.CreateDirectory(fldrsorted & "\" & extmaps.Split(",")(1))
                            End If
                            Prog1.Value += 1
                            
                            If File.Exists(searchfor.FullName) And Not File.Exists(fldrsorted & "\" & extmaps.Split(",")(1) & "\" & searchfor.Name) Then
                                lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                File.Move(searchfor.FullName,fldrsorted & "\" & extmaps.Split(",")(1) & "\" & searchfor.Name)
                            End If
                            
                        End If
                    Next
                    
                End If
                
                'extmedia
                
                If chMedia.Checked = True Then
                    For Each extmedias As String In EXTMEDIA
                        If extmedias.StartsWith(";") Then Continue For
                        If extmedias.Split(",")(0) = searchfor.Extension.ToLower Then
                            
                            If Not Directory.Exists(fldrsorted & "\" & extmedias.Split(",")(1)) Then
                                Directory.CreateDirectory(fldrsorted & "\" & extmedias.Split(",")(1))
                            End If
                            Prog1.Value += 1
                            
                            If File.Exists(searchfor.FullName) And Not File.Exists(fldrsorted & "\" & extmedias.Split(",")(1) & "\" & searchfor.Name) Then
                                lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                File.Move(searchfor.FullName,fldrsorted & "\" & extmedias.Split(",")(1) & "\" & searchfor.Name)
                            End If
                            
                        End If
                    Next
                    
                End If
                
                'extscr
                
                If chScr.Checked = True Then
                    For Each extscrs As String In EXTSCR
                        If extscrs.StartsWith(";") Then Continue For
                        If extscrs.Split(",")(0) = searchfor.Extension.ToLower Then
                            
                            If Not Directory.Exists(fldrsorted & "\" & extscrs.Split(",")(1)) Then
                                Directory.CreateDirectory(fldrsorted & "\" & extscrs.Split(",")(1))
                            End If
                            Prog1.Value += 1
                            
                            If File.Exists(searchfor.FullName) And Not File.Exists(fldrsorted & "\" & extscrs.Split(",")(1) & "\" & searchfor.Name) Then
                                lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                File.Move(searchfor.FullName,fldrsorted & "\" & extscrs.Split(",")(1) & "\" & searchfor.Name)
                            End If
                            
                        End If
                    Next
                    
                End If
                
                'extmisc
                
                If chMisc.Checked = True Then
                    ' EXTMISC runs last, so it only moves files that no earlier ticked category
                    ' already took.
                    For Each extmiscs As String In EXTMISC
                        If extmiscs.StartsWith(";") Then Continue For
                        If extmiscs.Split(",")(0) = searchfor.Extension.ToLower Then
                            
                            If Not Directory.Exists(fldrsorted & "\" & extmiscs.Split(",")(1)) Then
                                Directory.CreateDirectory(fldrsorted & "\" & extmiscs.Split(",")(1))
                            End If
                            Prog1.Value += 1
                            
                            If File.Exists(searchfor.FullName) And Not File.Exists(fldrsorted & "\" & extmiscs.Split(",")(1) & "\" & searchfor.Name) Then
                                lblFile.Text = "File: " & searchfor.Name & " (" & Prog1.Value & "/" & lbFiles.Items.Count & ")"
                                File.Move(searchfor.FullName,fldrsorted & "\" & extmiscs.Split(",")(1) & "\" & searchfor.Name)
                            End If
                            
                        End If
                    Next
                    
                End If
                
            Next
            
            'update file index
            lblStatus.Text = "Status: Writing file index"
            ' Indexes the whole destination tree, so files placed by earlier sorts are included
            ' too.
            UpdateFileIndex
            
            'rescan, foolproof ;)
            lblStatus.Text = "Status: Sort complete"
            ' With Unsorted True, Rescan refills unsort with the files still in the source that
            ' match a ticked category; after the moves these are the ones skipped because the
            ' target name existed.
            Rescan(folder, True)
            ' Rescan leaves Maximum untouched, so this fills the bar to the count taken before
            ' sorting.
            Prog1.Value = Prog1.Maximum
            
            If unsort.Text.Length > 0 Then MsgBox("The folowing file(s) were not sorted because they already exist:" & vbNewLine & vbNewLine & unsort.Text)
        Catch ex As Exception
            ' Reached by any failure inside the loop, such as a locked file or a list line without
            ' a comma.
            MsgBox(ex.Message,MsgBoxStyle.Critical, "Desktop Sorter 3 - sorting - Error")
        End Try
    End Sub
    
    
    ''' <summary>
    ''' Checks that at least one category is ticked and that both folders exist, offering to create
    ''' the destination, then copies the folder boxes into the fields Scan reads and starts the
    ''' sort.
    ''' </summary>
    Public Sub Button1Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        
        ' With no box ticked Scan would move nothing, so the click stops here with a message.
        If Not chApp.Checked And Not chArc.Checked And Not chDoc.Checked And Not chDsk.Checked And Not chImg.Checked And Not chMap.Checked And Not chMedia.Checked And Not chScr.Checked And Not chMisc.Checked And Not chTor.Checked Then
            MsgBox("No file types selected, no files will sorted.", MsgBoxStyle.Critical, "Desktop Sorter 3 - sorting - Error")
            Exit Sub
        End If
        
        ' The destination is checked first, so answering Yes creates it even if the source check
        ' below then stops the sort; No and Cancel both abort.
        If Not Directory.Exists(sorteddir.Text) Then
            Dim a As MsgBoxResult = MsgBox("The folder '" & sorteddir.Text & "' doesn't exist." & vbNewLine & vbNewLine & "Do you want to create it?", MsgBoxStyle.YesNoCancel, "Directory doesn't exist")
            If a = MsgBoxResult.Yes Then
                Directory.CreateDirectory(sorteddir.Text)
            ElseIf a = MsgBoxResult.No Then
                Exit Sub
            ElseIf a = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        
        If Not Directory.Exists(sortdir.Text) Then
            ' The only button is OK, so this returns before any field or the progress bar changes.
            Dim a As MsgBoxResult = MsgBox("The folder '" & sortdir.Text & "' doesn't exist." & vbNewLine & vbNewLine & "Select a valid directory to sort", MsgBoxStyle.OkOnly, "Directory doesn't exist")
            If a = MsgBoxResult.Ok Then
                Exit Sub
            End If
        End If
        
        ' Scan adds 1 per match, so the bar restarts from zero on each sort.
        Prog1.Value = 0
        fldrsort = sortdir.Text
        ' Taken from the box at click time, so a destination typed by hand is used even though
        ' nothing else copies it into fldrsorted.
        fldrsorted = sorteddir.Text
        
        dir = sortdir.Text
        Scan(dir)
    End Sub
    
    Public Sub AboutToolStripMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox(My.Application.Info.ProductName & " v" & My.Application.Info.Version.ToString & vbNewLine & vbNewLine & My.Application.Info.Copyright)
    End Sub
    
    ''' <summary>
    ''' Restores the folders and the fade and simple flags from the current user's settings file, or
    ''' falls back to the desktop as source and a "Sorted Files" folder on it as destination, then
    ''' prescans the source.
    ''' </summary>
    Public Sub MainFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Seeds the position the fade timer compares against, so its first tick can tell whether
        ' the form has moved.
        oldloc = Me.Location
        'User setting's name
        If My.User.Name.Contains("\") Then
            SETTINGSNAME = My.User.Name.Split("\")(1)
        Else
            SETTINGSNAME = My.User.Name
        End If
        
        If Not File.Exists(Application.StartupPath & "\SETTINGS_" & SETTINGSNAME & ".DS3") Then
            sortdir.Text = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            sorteddir.Text = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\Sorted Files"
            fade = False
            vidaud = False
            Prescan(sortdir.Text)
        Else
            ' The first line is the source folder and the second the destination; the key=value
            ' lines MainFormFormClosing writes follow.
            Dim settingsfile() As String = File.ReadAllLines(Application.StartupPath & "\SETTINGS_" & SETTINGSNAME & ".DS3")
            sortdir.Text = settingsfile(0)
            sorteddir.Text = settingsfile(1)
            
            ' Every line is tested by prefix, so the order of the keys doesn't matter;
            ' Convert.ToBoolean accepts the "True" or "False" text that concatenating a Boolean
            ' writes.
            For Each setting As String In settingsfile
                If setting.StartsWith("fade") Then
                    fade = Convert.ToBoolean(setting.Split("=")(1))
                ElseIf setting.StartsWith("simple") Then
                    simple = Convert.ToBoolean(setting.Split("=")(1))
                End If
            Next
            ' Assigning sortdir.Text above raises SortdirTextChanged, which prescans before simple
            ' is read; this call scans again with the lists of the loaded mode.
            Prescan(settingsfile(0))
        End If
        
    End Sub
    
    ''' <summary>
    ''' Picks a new source and resets the destination to a "Sorted Files" folder inside it, which
    ''' need not exist yet since Button1Click offers to create it; assigning sortdir.Text raises
    ''' SortdirTextChanged, which prescans the new folder.
    ''' </summary>
    Public Sub Button2Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If SorterFLDR1.ShowDialog <> DialogResult.OK Then Exit Sub
        If SorterFLDR1.SelectedPath <> "" And Directory.Exists(SorterFLDR1.SelectedPath) Then
            sortdir.Text = SorterFLDR1.SelectedPath
            sorteddir.Text = SorterFLDR1.SelectedPath & "\Sorted Files"
            fldrsorted = sorteddir.Text
            fldrsort = sortdir.Text
        End If
    End Sub
    
    ''' <summary>
    ''' Changes only the destination; the source and its prescan results are left as they are.
    ''' </summary>
    Public Sub Button3Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        If SorterFLDR1.ShowDialog <> DialogResult.OK Then Exit Sub
        If SorterFLDR1.SelectedPath <> "" And Directory.Exists(SorterFLDR1.SelectedPath) Then
            sorteddir.Text = SorterFLDR1.SelectedPath
            fldrsorted = sorteddir.Text
        End If
    End Sub
    
    Public Sub ExitToolStripMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit
    End Sub
    
    Public Sub CheckForUpdatesToolStripMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        updatedl.ShowDialog
    End Sub
    
    ''' <summary>
    ''' When updatedl.updated is True, starts update.exe once the form has closed, handing it the
    ''' startup folder and the archive name.
    ''' </summary>
    Public Sub MainFormFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            If updatedl.updated Then
                ' The folder is wrapped in quotes so a path with spaces stays one argument, e.g.
                ' "C:\App Dir" update.7z.
                Process.Start(Application.StartupPath & "\update.exe", """" & Application.StartupPath & """ update.7z")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    
    ''' <summary>
    ''' Saves the settings in the layout MainFormLoad reads: source, destination, then fade= and
    ''' simple= lines such as fade=False. A failure, for example a read-only program folder, is
    ''' shown but does not cancel the close.
    ''' </summary>
    Public Sub MainFormFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            File.WriteAllText(Application.StartupPath & "\SETTINGS_" & SETTINGSNAME & ".DS3", sortdir.Text & vbNewLine & sorteddir.Text & vbNewLine & "fade=" & fade & vbNewLine & "simple=" & simple)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Desktop Sorter - Error")
        End Try
    End Sub
    
    Public Sub BrowseIndexToolStripMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BrowseIndexToolStripMenuItem.Click
        IndexBrowse.ShowDialog
    End Sub
    
    Public Sub TestToolStripMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        
        For Each foundDir As String In My.Computer.FileSystem.GetDirectories(sorteddir.Text, FileIO.SearchOption.SearchTopLevelOnly, "*")
            
            Dim foundDIRINFO As DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(foundDir)
            
            For Each founDIR2 As String In My.Computer.FileSystem.GetDirectories(foundDIRINFO.FullName, FileIO.SearchOption.SearchAllSubDirectories, "*")
                
                Dim foundDir2info As DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(founDIR2)
                
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(foundDir2info.FullName)
                    
                    Dim foundFileINFO As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                    
                Next
                
            Next
            
        Next
        
    End Sub
    
    ''' <summary>
    ''' Rebuilds the INDEX file at the root of the destination from the folders now there, one line
    ''' per file with three "|"-separated columns: top folder, subfolder, file name. The layout
    ''' follows simple at the time of the call, so switching modes changes which files get listed.
    ''' </summary>
    Public Sub UpdateFileIndex
        Try
            'File index Entry style:
            'FOLDERNAME|SUBFOLDERNAME|FILENAME.EXT
            
            'basiclly, there should be only 3 columns.
            List.Clear
            
            For Each foundDir As String In My.Computer.FileSystem.GetDirectories(sorteddir.Text, FileIO.SearchOption.SearchTopLevelOnly, "*")
                
                Dim foundDIRINFO As DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(foundDir)
                
                ' Advanced mode reads exactly two folder levels, so files sitting directly in a
                ' top folder, or nested below its subfolders, are not listed.
                If Not simple Then
                    For Each founDIR2 As String In My.Computer.FileSystem.GetDirectories(foundDIRINFO.FullName, FileIO.SearchOption.SearchTopLevelOnly, "*")
                        
                        Dim foundDir2info As DirectoryInfo = My.Computer.FileSystem.GetDirectoryInfo(founDIR2)
                        
                        For Each foundFile As String In My.Computer.FileSystem.GetFiles(foundDir2info.FullName)
                            
                            Dim foundFileINFO As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                            
                            ' For example images\jpg\cat.jpg under the destination becomes
                            ' "images|jpg|cat.jpg".
                            List.AppendText(foundDirINFO.Name & "|" & foundDir2Info.Name & "|" & foundFileINFO.Name & vbNewLine)
                            
                        Next
                        
                    Next
                Else
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(foundDIRINFO.FullName)
                        
                        Dim foundFileINFO As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                        
                        ' Simple mode leaves the middle column empty to keep three columns:
                        ' programs\setup.exe becomes "programs||setup.exe".
                        List.AppendText(foundDirINFO.Name & "||" & foundFileINFO.Name & vbNewLine)
                        
                    Next
                    
                End If
                
            Next
            
            ' WriteAllText replaces any earlier INDEX; the file sits at the destination root,
            ' outside every top folder, so it never lists itself.
            File.WriteAllText(sorteddir.Text & "\INDEX", List.Text)
        Catch ex As Exception
            MsgBox(ex.Message,MsgBoxStyle.Critical,"Writing file index")
        End Try
        
    End Sub
    
    ''' <summary>
    ''' Last position recorded by the fade timer; each tick compares the current position with it to
    ''' tell moving from resting.
    ''' </summary>
    Dim oldloc As Point
    
    
    ''' <summary>
    ''' Dims the form while it moves and brightens it at rest, 0.02 per tick. Because oldloc is only
    ''' refreshed once opacity is at or below 0.75, any move dips the form fully: from 1.0, twelve
    ''' ticks reach about 0.76, the thirteenth about 0.74, the next stores the new position, and
    ''' later ticks with the form still add 0.02 back.
    ''' </summary>
    Public Sub Timer1Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer1.Tick
        ' Stop only affects later ticks; the rest of this tick still runs once.
        If Not fade Then timer1.Stop
        If Me.Opacity > 0.75 And Not Me.Location = oldloc Then
            Me.Opacity -= 0.02
        ElseIf Me.Location = oldloc Then
            Me.Opacity += 0.02
        Else
            oldloc = Location
        End If
    End Sub
    
    
    Public Sub MainFormMove(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' Each move restarts the timer if it was stopped; while fade stays on nothing stops it, so
        ' it keeps ticking after the form comes to rest.
        If Not fade Then Exit Sub
        o1 = False
        If timer1.Enabled = False Then
            timer1.start
        End If
    End Sub
    
    Public Sub OptionsToolStripMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles optionsToolStripMenuItem.Click
        Options.ShowDialog
    End Sub
    
    ''' <summary>
    ''' Runs on every change of the box, including each keystroke and the assignments in
    ''' MainFormLoad and Button2Click, so a full prescan happens whenever the text names an existing
    ''' folder.
    ''' </summary>
    Public Sub SortdirTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sortdir.TextChanged
        If Directory.Exists(sortdir.Text) Then
            Prescan(sortdir.Text)
        Else
        
            ' A path that doesn't exist leaves no box ticked, so Button1Click's check for selected
            ' types stops any sort.
            chApp.Enabled = False
            chArc.Enabled = False
            chDoc.Enabled = False
            chDsk.Enabled = False
            chImg.Enabled = False
            chMap.Enabled = False
            chMedia.Enabled = False
            chScr.Enabled = False
            chMisc.Enabled = False
            chTor.Enabled = False
            
            chApp.Checked = False
            chArc.Checked = False
            chDoc.Checked = False
            chDsk.Checked = False
            chImg.Checked = False
            chMap.Checked = False
            chMedia.Checked = False
            chScr.Checked = False
            chMisc.Checked = False
            chTor.Checked = False
        End If
    End Sub
   
    Public Sub HelpToolStripMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles helpToolStripMenuItem.Click
        Try
            ' Opens the help file through the shell's file association; a missing file is reported
            ' in the Catch.
            Process.Start(Application.StartupPath & "\Help.chm")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Desktop Sorter - Error")
        End Try
    End Sub
    
    ''' <summary>
    ''' Repeats Prescan's matching to refill lbFiles and, when Unsorted is True, collects in unsort
    ''' each match whose category box is ticked. It enables boxes with matches but never disables or
    ''' ticks any, so the user's selection survives, and a box enabled earlier stays enabled even if
    ''' its files are gone. Scan calls it with False to size the progress bar and with True to list
    ''' leftovers.
    ''' </summary>
    Public Sub Rescan(ByVal folder As String, ByVal Unsorted As Boolean)
        Try
            ModeCheck()
            ' Cleared on every call, so after a call with Unsorted False unsort is empty.
            unsort.Clear
            lbFiles.Items.Clear
            
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(folder)
                Dim searchfor As FileInfo = My.Computer.FileSystem.GetFileInfo(foundFile)
                
                'Applications
                If searchfor.Extension.toLower = ".exe" Then
                    ' Both branches record the file the same way; the setup/install split only
                    ' changes where Scan moves it.
                    If searchfor.FullName.ToLower.Contains("setup") Or searchfor.FullName.ToLower.Contains("install") Then
                        lbFiles.Items.Add(searchfor.Name)
                        chApp.Enabled = True
                        If Unsorted And chApp.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    Else
                        lbFiles.Items.Add(searchfor.Name)
                        chApp.Enabled = True
                        If Unsorted And chApp.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                End If
                If searchfor.Extension.toLower = ".com" Then
                    If searchfor.FullName.ToLower.Contains("setup") Or searchfor.FullName.ToLower.Contains("install") Then
                        lbFiles.Items.Add(searchfor.Name)
                        chApp.Enabled = True
                        If Unsorted And chApp.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    Else
                        lbFiles.Items.Add(searchfor.Name)
                        chApp.Enabled = True
                        If Unsorted And chApp.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                End If
                If searchfor.Extension.toLower = ".msi" Then
                    lbFiles.Items.Add(searchfor.Name)
                    chApp.Enabled = True
                    If Unsorted And chApp.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                End If
                
                'extarc
                For Each extarcs As String In EXTARC
                    If extarcs.StartsWith(";") Then Continue For
                    If extarcs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        ' Only Enabled is set here, never Checked, so a box the user unticked
                        ' stays unticked through a sort.
                        chArc.Enabled = True
                        ' A name is appended once per ticked match, so a file found in two ticked
                        ' lists appears twice.
                        If Unsorted And chArc.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                Next
                
                'extdoc
                For Each extdocs As String In EXTDOC
                    If extdocs.StartsWith(";") Then Continue For
                    If extdocs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chDoc.Enabled = True
                        If Unsorted And chDoc.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                Next
                
                'extdsk
                For Each extdsks As String In EXTDSK
                    If extdsks.StartsWith(";") Then Continue For
                    If extdsks.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chDsk.Enabled = True
                        If Unsorted And chDsk.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                Next
                
                'extimg
                For Each extimgs As String In EXTIMG
                    If extimgs.StartsWith(";") Then Continue For
                    If extimgs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chImg.Enabled = True
                        If Unsorted And chImg.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                Next
                
                'extmap
                For Each extmaps As String In EXTMAP
                    If extmaps.StartsWith(";") Then Continue For
                    If extmaps.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chMap.Enabled = True
                        If Unsorted And chMap.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                Next
                
                'extmedia
                For Each extmedias As String In EXTMEDIA
                    If extmedias.StartsWith(";") Then Continue For
                    If extmedias.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chMedia.Enabled = True
                        If Unsorted And chMedia.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                Next
                
                'extscr
                For Each extscrs As String In EXTSCR
                    If extscrs.StartsWith(";") Then Continue For
                    If extscrs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chScr.Enabled = True
                        If Unsorted And chScr.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                Next
                
                'Torrents
                If searchfor.Extension.toLower = ".torrent" Then
                    lbFiles.Items.Add(searchfor.Name)
                    chTor.Enabled = True
                    If Unsorted And chTor.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                End If
                
                'misc
                For Each extmiscs As String In EXTMISC
                    If extmiscs.StartsWith(";") Then Continue For
                    If extmiscs.Split(",")(0) = searchfor.Extension.ToLower Then
                        lbFiles.Items.Add(searchfor.Name)
                        chMisc.Enabled = True
                        If Unsorted And chMisc.Checked Then unsort.AppendText(searchfor.Name & vbNewLine)
                    End If
                Next
                
            Next
            
        Catch ex As Exception
            MsgBox(ex.Message,MsgBoxStyle.Critical,"Desktop Sorter 3 - sorting - Error")
        End Try
    End Sub

    ''' <summary>
    ''' Lists each source file that matches a ticked category: before a sort that is what Scan will
    ''' try to move, and after one it is what stayed behind.
    ''' </summary>
    Private Sub btnList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnList.Click
        Rescan(sortdir.Text, True)
        
        MsgBox("The following files can be sorted:" & vbNewLine & vbNewLine & unsort.Text)
    End Sub
End Class
