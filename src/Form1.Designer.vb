<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdDelItem = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdAddDir = New System.Windows.Forms.Button
        Me.cmdAddFiles = New System.Windows.Forms.Button
        Me.lstPDFInput = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdBrowseDest = New System.Windows.Forms.Button
        Me.txtOutputFile = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdStartMerge = New System.Windows.Forms.Button
        Me.diagFile = New System.Windows.Forms.OpenFileDialog
        Me.diagSave = New System.Windows.Forms.SaveFileDialog
        Me.tmrSort = New System.Windows.Forms.Timer(Me.components)
        Me.lblAbout = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdDelItem)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmdClear)
        Me.GroupBox1.Controls.Add(Me.cmdAddDir)
        Me.GroupBox1.Controls.Add(Me.cmdAddFiles)
        Me.GroupBox1.Controls.Add(Me.lstPDFInput)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(621, 258)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Input files"
        '
        'cmdDelItem
        '
        Me.cmdDelItem.Location = New System.Drawing.Point(447, 225)
        Me.cmdDelItem.Name = "cmdDelItem"
        Me.cmdDelItem.Size = New System.Drawing.Size(72, 26)
        Me.cmdDelItem.TabIndex = 5
        Me.cmdDelItem.Text = "Delete"
        Me.cmdDelItem.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(525, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Pages will be saved according to the display order below. Click the first column" & _
            " in a row to edit the page index."
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(534, 225)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(72, 26)
        Me.cmdClear.TabIndex = 3
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdAddDir
        '
        Me.cmdAddDir.Location = New System.Drawing.Point(185, 225)
        Me.cmdAddDir.Name = "cmdAddDir"
        Me.cmdAddDir.Size = New System.Drawing.Size(166, 27)
        Me.cmdAddDir.TabIndex = 2
        Me.cmdAddDir.Text = "Add Directory..."
        Me.cmdAddDir.UseVisualStyleBackColor = True
        AddHandler Me.cmdAddDir.Click, AddressOf Me.CmdAddDirClick
        '
        'cmdAddFiles
        '
        Me.cmdAddFiles.Location = New System.Drawing.Point(13, 225)
        Me.cmdAddFiles.Name = "cmdAddFiles"
        Me.cmdAddFiles.Size = New System.Drawing.Size(166, 27)
        Me.cmdAddFiles.TabIndex = 1
        Me.cmdAddFiles.Text = "Add Files..."
        Me.cmdAddFiles.UseVisualStyleBackColor = True
        '
        'lstPDFInput
        '
        Me.lstPDFInput.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstPDFInput.FullRowSelect = True
        Me.lstPDFInput.GridLines = True
        Me.lstPDFInput.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstPDFInput.LabelEdit = True
        Me.lstPDFInput.Location = New System.Drawing.Point(13, 53)
        Me.lstPDFInput.Name = "lstPDFInput"
        Me.lstPDFInput.Size = New System.Drawing.Size(594, 166)
        Me.lstPDFInput.TabIndex = 0
        Me.lstPDFInput.UseCompatibleStateImageBehavior = False
        Me.lstPDFInput.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "#"
        Me.ColumnHeader3.Width = 38
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File"
        Me.ColumnHeader1.Width = 450
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Pages"
        Me.ColumnHeader2.Width = 100
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdBrowseDest)
        Me.GroupBox2.Controls.Add(Me.txtOutputFile)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 287)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(615, 89)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Output"
        '
        'cmdBrowseDest
        '
        Me.cmdBrowseDest.Location = New System.Drawing.Point(362, 33)
        Me.cmdBrowseDest.Name = "cmdBrowseDest"
        Me.cmdBrowseDest.Size = New System.Drawing.Size(85, 19)
        Me.cmdBrowseDest.TabIndex = 2
        Me.cmdBrowseDest.Text = "Browse..."
        Me.cmdBrowseDest.UseVisualStyleBackColor = True
        '
        'txtOutputFile
        '
        Me.txtOutputFile.Location = New System.Drawing.Point(92, 33)
        Me.txtOutputFile.Name = "txtOutputFile"
        Me.txtOutputFile.Size = New System.Drawing.Size(259, 20)
        Me.txtOutputFile.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PDF File:"
        '
        'cmdStartMerge
        '
        Me.cmdStartMerge.Location = New System.Drawing.Point(17, 393)
        Me.cmdStartMerge.Name = "cmdStartMerge"
        Me.cmdStartMerge.Size = New System.Drawing.Size(615, 32)
        Me.cmdStartMerge.TabIndex = 3
        Me.cmdStartMerge.Text = "Start merge"
        Me.cmdStartMerge.UseVisualStyleBackColor = True
        AddHandler Me.cmdStartMerge.Click, AddressOf Me.CmdStartMergeClick
        '
        'diagFile
        '
        Me.diagFile.FileName = "OpenFileDialog1"
        '
        'tmrSort
        '
        Me.tmrSort.Interval = 250
        '
        'lblAbout
        '
        Me.lblAbout.AutoSize = True
        Me.lblAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbout.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblAbout.Location = New System.Drawing.Point(21, 437)
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(182, 13)
        Me.lblAbout.TabIndex = 4
        Me.lblAbout.Text = "(C) 2007 Norratro.example - Postcard ware!"
        AddHandler Me.lblAbout.MouseLeave, AddressOf Me.LblAboutMouseLeave
        AddHandler Me.lblAbout.Click, AddressOf Me.LblAboutClick
        AddHandler Me.lblAbout.MouseMove, AddressOf Me.LblAboutMouseMove
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 457)
        Me.Controls.Add(Me.lblAbout)
        Me.Controls.Add(Me.cmdStartMerge)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Simple PDF Merger v1.0"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend lblAbout As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstPDFInput As System.Windows.Forms.ListView
    Friend WithEvents cmdAddDir As System.Windows.Forms.Button
    Friend WithEvents cmdAddFiles As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOutputFile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdStartMerge As System.Windows.Forms.Button
    Friend WithEvents diagFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdBrowseDest As System.Windows.Forms.Button
    Friend WithEvents diagSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmrSort As System.Windows.Forms.Timer
    Friend WithEvents cmdDelItem As System.Windows.Forms.Button

End Class
