<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class updatedl
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Designer variable used to keep track of non-visual components.
	''' </summary>
	Private components As System.ComponentModel.IContainer
	
	''' <summary>
	''' Disposes resources used by the form.
	''' </summary>
	''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If components IsNot Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	
	''' <summary>
	''' This method is required for Windows Forms designer support.
	''' Do not change the method contents inside the source code editor. The Forms designer might
	''' not be able to load this method if it was changed manually.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
		Me.btnCancel = New System.Windows.Forms.Button
		Me.btnStop = New System.Windows.Forms.Button
		Me.btnStart = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.Button1 = New System.Windows.Forms.Button
		Me.sv_app_ver = New System.Windows.Forms.Label
		Me.cl_app_ver = New System.Windows.Forms.Label
		Me.lbl_answer = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.label4 = New System.Windows.Forms.Label
		Me.label6 = New System.Windows.Forms.Label
		Me.TableLayoutPanel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'TableLayoutPanel1
		'
		Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TableLayoutPanel1.ColumnCount = 3
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33444!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33444!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33112!))
		Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
		Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 2, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.btnStop, 1, 0)
		Me.TableLayoutPanel1.Controls.Add(Me.btnStart, 0, 0)
		Me.TableLayoutPanel1.Location = New System.Drawing.Point(121, 183)
		Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
		Me.TableLayoutPanel1.RowCount = 1
		Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.TableLayoutPanel1.Size = New System.Drawing.Size(191, 29)
		Me.TableLayoutPanel1.TabIndex = 0
		'
		'btnCancel
		'
		Me.btnCancel.Location = New System.Drawing.Point(129, 3)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(59, 23)
		Me.btnCancel.TabIndex = 2
		Me.btnCancel.Text = "Close"
		Me.btnCancel.UseVisualStyleBackColor = True
		AddHandler Me.btnCancel.Click, AddressOf Me.BtnCancelClick
		'
		'btnStop
		'
		Me.btnStop.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.btnStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnStop.Enabled = False
		Me.btnStop.Location = New System.Drawing.Point(66, 3)
		Me.btnStop.Name = "btnStop"
		Me.btnStop.Size = New System.Drawing.Size(57, 23)
		Me.btnStop.TabIndex = 1
		Me.btnStop.Text = "Stop"
		AddHandler Me.btnStop.Click, AddressOf Me.BtnStopClick
		'
		'btnStart
		'
		Me.btnStart.Anchor = System.Windows.Forms.AnchorStyles.None
		Me.btnStart.Location = New System.Drawing.Point(3, 3)
		Me.btnStart.Name = "btnStart"
		Me.btnStart.Size = New System.Drawing.Size(57, 23)
		Me.btnStart.TabIndex = 0
		Me.btnStart.Text = "Update"
		AddHandler Me.btnStart.Click, AddressOf Me.BtnStartClick
		'
		'Label1
		'
		Me.Label1.AutoEllipsis = True
		Me.Label1.Location = New System.Drawing.Point(12, 113)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(280, 46)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Messages"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(12, 71)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(119, 13)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "How much downloaded"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(187, 71)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(92, 13)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Estimated time left"
		'
		'ProgressBar1
		'
		Me.ProgressBar1.Location = New System.Drawing.Point(12, 87)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(300, 23)
		Me.ProgressBar1.TabIndex = 4
		'
		'Button1
		'
		Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Button1.Location = New System.Drawing.Point(12, 186)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(103, 23)
		Me.Button1.TabIndex = 5
		Me.Button1.Text = "Check for updates"
		Me.Button1.UseVisualStyleBackColor = True
		AddHandler Me.Button1.Click, AddressOf Me.Button1Click
		'
		'sv_app_ver
		'
		Me.sv_app_ver.AutoSize = True
		Me.sv_app_ver.Location = New System.Drawing.Point(94, 33)
		Me.sv_app_ver.Name = "sv_app_ver"
		Me.sv_app_ver.Size = New System.Drawing.Size(41, 13)
		Me.sv_app_ver.TabIndex = 1
		Me.sv_app_ver.Text = "version"
		'
		'cl_app_ver
		'
		Me.cl_app_ver.AutoSize = True
		Me.cl_app_ver.Location = New System.Drawing.Point(86, 9)
		Me.cl_app_ver.Name = "cl_app_ver"
		Me.cl_app_ver.Size = New System.Drawing.Size(41, 13)
		Me.cl_app_ver.TabIndex = 1
		Me.cl_app_ver.Text = "version"
		'
		'lbl_answer
		'
		Me.lbl_answer.AutoSize = True
		Me.lbl_answer.Location = New System.Drawing.Point(12, 159)
		Me.lbl_answer.Name = "lbl_answer"
		Me.lbl_answer.Size = New System.Drawing.Size(42, 13)
		Me.lbl_answer.TabIndex = 8
		Me.lbl_answer.Text = "Answer"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(271, 159)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(13, 13)
		Me.Label5.TabIndex = 9
		Me.Label5.Text = "0"
		Me.Label5.Visible = False
		'
		'label4
		'
		Me.label4.AutoSize = True
		Me.label4.Location = New System.Drawing.Point(12, 33)
		Me.label4.Name = "label4"
		Me.label4.Size = New System.Drawing.Size(85, 13)
		Me.label4.TabIndex = 10
		Me.label4.Text = "Server version is"
		'
		'label6
		'
		Me.label6.AutoSize = True
		Me.label6.Location = New System.Drawing.Point(12, 9)
		Me.label6.Name = "label6"
		Me.label6.Size = New System.Drawing.Size(76, 13)
		Me.label6.TabIndex = 11
		Me.label6.Text = "Your version is"
		'
		'updatedl
		'
		Me.AcceptButton = Me.btnStart
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnStop
		Me.ClientSize = New System.Drawing.Size(324, 224)
		Me.Controls.Add(Me.label6)
		Me.Controls.Add(Me.label4)
		Me.Controls.Add(Me.sv_app_ver)
		Me.Controls.Add(Me.cl_app_ver)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.lbl_answer)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.ProgressBar1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.TableLayoutPanel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "updatedl"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Update"
		AddHandler Load, AddressOf Me.UpdatedlLoad
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout
	End Sub
	Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents btnStart As System.Windows.Forms.Button
	Friend WithEvents btnStop As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents sv_app_ver As System.Windows.Forms.Label
	Friend WithEvents cl_app_ver As System.Windows.Forms.Label
	Friend WithEvents lbl_answer As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Private label4 As System.Windows.Forms.Label
	Private label6 As System.Windows.Forms.Label
	
End Class
