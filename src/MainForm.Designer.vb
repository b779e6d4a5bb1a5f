Partial Class MainForm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Designer variable used to keep track of non-visual components.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' Disposes resources used by the form.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If components IsNot Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub
	
	''' <summary>
	''' This method is required for Windows Forms designer support.
	''' Do not change the method contents inside the source code editor. The Forms designer might
	''' not be able to load this method if it was changed manually.
	''' </summary>
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.sorteddir = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.sortdir = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnList = New System.Windows.Forms.Button
        Me.chMisc = New System.Windows.Forms.CheckBox
        Me.chApp = New System.Windows.Forms.CheckBox
        Me.chArc = New System.Windows.Forms.CheckBox
        Me.chTor = New System.Windows.Forms.CheckBox
        Me.chDsk = New System.Windows.Forms.CheckBox
        Me.chDoc = New System.Windows.Forms.CheckBox
        Me.chImg = New System.Windows.Forms.CheckBox
        Me.chScr = New System.Windows.Forms.CheckBox
        Me.chMap = New System.Windows.Forms.CheckBox
        Me.chMedia = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.browseIndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.optionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.helpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SorterFLDR1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Prog1 = New System.Windows.Forms.ProgressBar
        Me.lblFile = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(306, 157)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 23)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(306, 125)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 23)
        Me.Button2.TabIndex = 18
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'sorteddir
        '
        Me.sorteddir.Location = New System.Drawing.Point(88, 159)
        Me.sorteddir.Name = "sorteddir"
        Me.sorteddir.Size = New System.Drawing.Size(212, 20)
        Me.sorteddir.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 29)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Place to put sorter files:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Folder to sort:"
        '
        'sortdir
        '
        Me.sortdir.Location = New System.Drawing.Point(88, 127)
        Me.sortdir.Name = "sortdir"
        Me.sortdir.Size = New System.Drawing.Size(212, 20)
        Me.sortdir.TabIndex = 20
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.btnList)
        Me.GroupBox1.Controls.Add(Me.chMisc)
        Me.GroupBox1.Controls.Add(Me.chApp)
        Me.GroupBox1.Controls.Add(Me.chArc)
        Me.GroupBox1.Controls.Add(Me.chTor)
        Me.GroupBox1.Controls.Add(Me.chDsk)
        Me.GroupBox1.Controls.Add(Me.chDoc)
        Me.GroupBox1.Controls.Add(Me.chImg)
        Me.GroupBox1.Controls.Add(Me.chScr)
        Me.GroupBox1.Controls.Add(Me.chMap)
        Me.GroupBox1.Controls.Add(Me.chMedia)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(11, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(364, 94)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sort"
        '
        'btnList
        '
        Me.btnList.Location = New System.Drawing.Point(310, 66)
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(48, 22)
        Me.btnList.TabIndex = 10
        Me.btnList.Text = "List"
        Me.btnList.UseVisualStyleBackColor = True
        '
        'chMisc
        '
        Me.chMisc.AutoSize = True
        Me.chMisc.Enabled = False
        Me.chMisc.Location = New System.Drawing.Point(94, 65)
        Me.chMisc.Name = "chMisc"
        Me.chMisc.Size = New System.Drawing.Size(51, 17)
        Me.chMisc.TabIndex = 9
        Me.chMisc.Text = "Misc."
        Me.chMisc.UseVisualStyleBackColor = True
        '
        'chApp
        '
        Me.chApp.AutoSize = True
        Me.chApp.Enabled = False
        Me.chApp.Location = New System.Drawing.Point(6, 19)
        Me.chApp.Name = "chApp"
        Me.chApp.Size = New System.Drawing.Size(83, 17)
        Me.chApp.TabIndex = 0
        Me.chApp.Text = "Applications"
        Me.chApp.UseVisualStyleBackColor = True
        '
        'chArc
        '
        Me.chArc.AutoSize = True
        Me.chArc.Enabled = False
        Me.chArc.Location = New System.Drawing.Point(94, 19)
        Me.chArc.Name = "chArc"
        Me.chArc.Size = New System.Drawing.Size(67, 17)
        Me.chArc.TabIndex = 1
        Me.chArc.Text = "Archives"
        Me.chArc.UseVisualStyleBackColor = True
        '
        'chTor
        '
        Me.chTor.AutoSize = True
        Me.chTor.Enabled = False
        Me.chTor.Location = New System.Drawing.Point(6, 65)
        Me.chTor.Name = "chTor"
        Me.chTor.Size = New System.Drawing.Size(65, 17)
        Me.chTor.TabIndex = 8
        Me.chTor.Text = "Torrents"
        Me.chTor.UseVisualStyleBackColor = True
        '
        'chDsk
        '
        Me.chDsk.AutoSize = True
        Me.chDsk.Enabled = False
        Me.chDsk.Location = New System.Drawing.Point(167, 19)
        Me.chDsk.Name = "chDsk"
        Me.chDsk.Size = New System.Drawing.Size(84, 17)
        Me.chDsk.TabIndex = 2
        Me.chDsk.Text = "Disk Images"
        Me.chDsk.UseVisualStyleBackColor = True
        '
        'chDoc
        '
        Me.chDoc.AutoSize = True
        Me.chDoc.Enabled = False
        Me.chDoc.Location = New System.Drawing.Point(257, 42)
        Me.chDoc.Name = "chDoc"
        Me.chDoc.Size = New System.Drawing.Size(80, 17)
        Me.chDoc.TabIndex = 7
        Me.chDoc.Text = "Documents"
        Me.chDoc.UseVisualStyleBackColor = True
        '
        'chImg
        '
        Me.chImg.AutoSize = True
        Me.chImg.Enabled = False
        Me.chImg.Location = New System.Drawing.Point(257, 19)
        Me.chImg.Name = "chImg"
        Me.chImg.Size = New System.Drawing.Size(60, 17)
        Me.chImg.TabIndex = 3
        Me.chImg.Text = "Images"
        Me.chImg.UseVisualStyleBackColor = True
        '
        'chScr
        '
        Me.chScr.AutoSize = True
        Me.chScr.Enabled = False
        Me.chScr.Location = New System.Drawing.Point(167, 42)
        Me.chScr.Name = "chScr"
        Me.chScr.Size = New System.Drawing.Size(58, 17)
        Me.chScr.TabIndex = 6
        Me.chScr.Text = "Scripts"
        Me.chScr.UseVisualStyleBackColor = True
        '
        'chMap
        '
        Me.chMap.AutoSize = True
        Me.chMap.Enabled = False
        Me.chMap.Location = New System.Drawing.Point(6, 42)
        Me.chMap.Name = "chMap"
        Me.chMap.Size = New System.Drawing.Size(82, 17)
        Me.chMap.TabIndex = 4
        Me.chMap.Text = "Game maps"
        Me.chMap.UseVisualStyleBackColor = True
        '
        'chMedia
        '
        Me.chMedia.AutoSize = True
        Me.chMedia.Enabled = False
        Me.chMedia.Location = New System.Drawing.Point(94, 42)
        Me.chMedia.Name = "chMedia"
        Me.chMedia.Size = New System.Drawing.Size(55, 17)
        Me.chMedia.TabIndex = 5
        Me.chMedia.Text = "Media"
        Me.chMedia.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(338, 125)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(37, 55)
        Me.Button1.TabIndex = 17
        Me.Button1.Text = "Go"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AboutToolStripMenuItem, Me.optionsToolStripMenuItem, Me.helpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(387, 24)
        Me.MenuStrip1.TabIndex = 25
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForUpdatesToolStripMenuItem, Me.browseIndexToolStripMenuItem, Me.toolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for updates"
        '
        'browseIndexToolStripMenuItem
        '
        Me.browseIndexToolStripMenuItem.Name = "browseIndexToolStripMenuItem"
        Me.browseIndexToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.browseIndexToolStripMenuItem.Text = "Browse Index"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'optionsToolStripMenuItem
        '
        Me.optionsToolStripMenuItem.Name = "optionsToolStripMenuItem"
        Me.optionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.optionsToolStripMenuItem.Text = "Options"
        '
        'helpToolStripMenuItem
        '
        Me.helpToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.helpToolStripMenuItem.Name = "helpToolStripMenuItem"
        Me.helpToolStripMenuItem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.helpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.helpToolStripMenuItem.Text = "Help"
        '
        'Prog1
        '
        Me.Prog1.Location = New System.Drawing.Point(11, 191)
        Me.Prog1.Name = "Prog1"
        Me.Prog1.Size = New System.Drawing.Size(364, 23)
        Me.Prog1.TabIndex = 26
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(11, 217)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(192, 19)
        Me.lblFile.TabIndex = 27
        Me.lblFile.Text = "File:"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(209, 217)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(166, 19)
        Me.lblStatus.TabIndex = 28
        Me.lblStatus.Text = "Status: "
        '
        'timer1
        '
        Me.timer1.Interval = 10
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 238)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.Prog1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.sorteddir)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.sortdir)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Desktop Sorter v3"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents helpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents optionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents timer1 As System.Windows.Forms.Timer
	Friend WithEvents lblStatus As System.Windows.Forms.Label
	Friend WithEvents lblFile As System.Windows.Forms.Label
	Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents browseIndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Prog1 As System.Windows.Forms.ProgressBar
	Friend WithEvents chMisc As System.Windows.Forms.CheckBox
	Friend WithEvents chApp As System.Windows.Forms.CheckBox
	Friend WithEvents chArc As System.Windows.Forms.CheckBox
	Friend WithEvents chTor As System.Windows.Forms.CheckBox
	Friend WithEvents chDsk As System.Windows.Forms.CheckBox
	Friend WithEvents chDoc As System.Windows.Forms.CheckBox
	Friend WithEvents chImg As System.Windows.Forms.CheckBox
	Friend WithEvents chScr As System.Windows.Forms.CheckBox
	Friend WithEvents chMap As System.Windows.Forms.CheckBox
	Friend WithEvents chMedia As System.Windows.Forms.CheckBox
	Friend WithEvents SorterFLDR1 As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents sortdir As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents sorteddir As System.Windows.Forms.TextBox
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents btnList As System.Windows.Forms.Button

End Class
