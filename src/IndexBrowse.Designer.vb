<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IndexBrowse
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IndexBrowse))
        Me.listBox1 = New System.Windows.Forms.ListBox
        Me.listbox2 = New System.Windows.Forms.ListBox
        Me.listBox3 = New System.Windows.Forms.ListBox
        Me.label1 = New System.Windows.Forms.Label
        Me.label2 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip
        Me.fileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.updateFileIndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.refreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.closeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.testToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.test2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.button1 = New System.Windows.Forms.Button
        Me.lbFle = New System.Windows.Forms.Label
        Me.lbFile = New System.Windows.Forms.TextBox
        Me.button2 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.menuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'listBox1
        '
        Me.listBox1.FormattingEnabled = True
        Me.listBox1.Location = New System.Drawing.Point(12, 48)
        Me.listBox1.Name = "listBox1"
        Me.listBox1.Size = New System.Drawing.Size(135, 251)
        Me.listBox1.TabIndex = 0
        '
        'listbox2
        '
        Me.listbox2.FormattingEnabled = True
        Me.listbox2.Location = New System.Drawing.Point(153, 48)
        Me.listbox2.Name = "listbox2"
        Me.listbox2.Size = New System.Drawing.Size(85, 251)
        Me.listbox2.TabIndex = 1
        '
        'listBox3
        '
        Me.listBox3.FormattingEnabled = True
        Me.listBox3.Location = New System.Drawing.Point(244, 48)
        Me.listBox3.Name = "listBox3"
        Me.listBox3.Size = New System.Drawing.Size(289, 251)
        Me.listBox3.TabIndex = 2
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(28, 32)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(93, 13)
        Me.label1.TabIndex = 3
        Me.label1.Text = "Select a category:"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(150, 32)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(88, 13)
        Me.label2.TabIndex = 4
        Me.label2.Text = "Select a file type:"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(374, 32)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(62, 13)
        Me.label3.TabIndex = 5
        Me.label3.Text = "List of Files:"
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.fileToolStripMenuItem, Me.testToolStripMenuItem, Me.test2ToolStripMenuItem})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.menuStrip1.Size = New System.Drawing.Size(545, 24)
        Me.menuStrip1.TabIndex = 6
        Me.menuStrip1.Text = "menuStrip1"
        '
        'fileToolStripMenuItem
        '
        Me.fileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.updateFileIndexToolStripMenuItem, Me.refreshToolStripMenuItem, Me.closeToolStripMenuItem})
        Me.fileToolStripMenuItem.Name = "fileToolStripMenuItem"
        Me.fileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.fileToolStripMenuItem.Text = "File"
        '
        'updateFileIndexToolStripMenuItem
        '
        Me.updateFileIndexToolStripMenuItem.Name = "updateFileIndexToolStripMenuItem"
        Me.updateFileIndexToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.updateFileIndexToolStripMenuItem.Text = "Update file Index"
        '
        'refreshToolStripMenuItem
        '
        Me.refreshToolStripMenuItem.Name = "refreshToolStripMenuItem"
        Me.refreshToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.refreshToolStripMenuItem.Text = "Refresh"
        '
        'closeToolStripMenuItem
        '
        Me.closeToolStripMenuItem.Name = "closeToolStripMenuItem"
        Me.closeToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.closeToolStripMenuItem.Text = "Close"
        '
        'testToolStripMenuItem
        '
        Me.testToolStripMenuItem.Name = "testToolStripMenuItem"
        Me.testToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.testToolStripMenuItem.Text = "Test"
        Me.testToolStripMenuItem.Visible = False
        '
        'test2ToolStripMenuItem
        '
        Me.test2ToolStripMenuItem.Name = "test2ToolStripMenuItem"
        Me.test2ToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.test2ToolStripMenuItem.Text = "Test2"
        Me.test2ToolStripMenuItem.Visible = False
        '
        'button1
        '
        Me.button1.Enabled = False
        Me.button1.Location = New System.Drawing.Point(458, 305)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(75, 23)
        Me.button1.TabIndex = 7
        Me.button1.Text = "Open File"
        Me.button1.UseVisualStyleBackColor = True
        '
        'lbFle
        '
        Me.lbFle.AutoEllipsis = True
        Me.lbFle.AutoSize = True
        Me.lbFle.Location = New System.Drawing.Point(12, 307)
        Me.lbFle.Name = "lbFle"
        Me.lbFle.Size = New System.Drawing.Size(100, 13)
        Me.lbFle.TabIndex = 8
        Me.lbFle.Text = "File/Folder location:"
        '
        'lbFile
        '
        Me.lbFile.BackColor = System.Drawing.SystemColors.Control
        Me.lbFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lbFile.Location = New System.Drawing.Point(12, 323)
        Me.lbFile.Name = "lbFile"
        Me.lbFile.ReadOnly = True
        Me.lbFile.Size = New System.Drawing.Size(440, 13)
        Me.lbFile.TabIndex = 9
        Me.lbFile.Text = "No file or folder selected."
        Me.lbFile.WordWrap = False
        '
        'button2
        '
        Me.button2.Enabled = False
        Me.button2.Location = New System.Drawing.Point(458, 334)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(75, 23)
        Me.button2.TabIndex = 10
        Me.button2.Text = "Open folder"
        Me.button2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(62, 342)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(115, 20)
        Me.TextBox1.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 345)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Search: "
        '
        'IndexBrowse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 364)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.lbFile)
        Me.Controls.Add(Me.lbFle)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.listBox3)
        Me.Controls.Add(Me.listbox2)
        Me.Controls.Add(Me.listBox1)
        Me.Controls.Add(Me.menuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menuStrip1
        Me.Name = "IndexBrowse"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Desktop Sorter v3 - File index browser"
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents refreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents button2 As System.Windows.Forms.Button
    Friend WithEvents lbFle As System.Windows.Forms.Label
    Friend WithEvents lbFile As System.Windows.Forms.TextBox
    Friend WithEvents button1 As System.Windows.Forms.Button
    Friend WithEvents updateFileIndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents test2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents listbox2 As System.Windows.Forms.ListBox
    Friend WithEvents testToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents closeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents listBox3 As System.Windows.Forms.ListBox
    Friend WithEvents listBox1 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
