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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MBuildHistory = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TSentence = New System.Windows.Forms.TextBox
        Me.BNext = New System.Windows.Forms.Button
        Me.TSentenceNo = New System.Windows.Forms.TextBox
        Me.BPrevious = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.BSave = New System.Windows.Forms.Button
        Me.Lword = New System.Windows.Forms.Label
        Me.LPos1 = New System.Windows.Forms.Label
        Me.TTotalSentence = New System.Windows.Forms.Label
        Me.LPos2 = New System.Windows.Forms.Label
        Me.LPos3 = New System.Windows.Forms.Label
        Me.LPos4 = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(10, 4, 0, 4)
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 25)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator2, Me.MBuildHistory, Me.toolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(45, 17)
        Me.FileToolStripMenuItem.Text = "مسل"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.OpenToolStripMenuItem.Text = "کھولیں"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(167, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SaveToolStripMenuItem.Text = " محفوظ کریں"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SaveAsToolStripMenuItem.Text = " محفوظ کریں بطور"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(167, 6)
        '
        'MBuildHistory
        '
        Me.MBuildHistory.Name = "MBuildHistory"
        Me.MBuildHistory.Size = New System.Drawing.Size(170, 22)
        Me.MBuildHistory.Text = "حافظہ تازہ کریں"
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
        Me.ExitToolStripMenuItem.Text = "خروج"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(44, 17)
        Me.EditToolStripMenuItem.Text = "تدوین"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.UndoToolStripMenuItem.Text = " کالعدم کریں"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(36, 17)
        Me.HelpToolStripMenuItem.Text = "مدد"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.AboutToolStripMenuItem.Text = "متعلق..."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Title = "Open a text file"
        '
        'TSentence
        '
        Me.TSentence.AcceptsReturn = True
        Me.TSentence.Enabled = False
        Me.TSentence.Font = New System.Drawing.Font("Nafees Web Naskh", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSentence.Location = New System.Drawing.Point(0, 89)
        Me.TSentence.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.TSentence.Multiline = True
        Me.TSentence.Name = "TSentence"
        Me.TSentence.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TSentence.Size = New System.Drawing.Size(759, 312)
        Me.TSentence.TabIndex = 0
        '
        'BNext
        '
        Me.BNext.Enabled = False
        Me.BNext.Font = New System.Drawing.Font("Nafees Web Naskh", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BNext.Location = New System.Drawing.Point(236, 41)
        Me.BNext.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.BNext.Name = "BNext"
        Me.BNext.Size = New System.Drawing.Size(80, 34)
        Me.BNext.TabIndex = 4
        Me.BNext.Text = "اگلا"
        Me.BNext.UseVisualStyleBackColor = True
        '
        'TSentenceNo
        '
        Me.TSentenceNo.Enabled = False
        Me.TSentenceNo.Location = New System.Drawing.Point(177, 41)
        Me.TSentenceNo.Margin = New System.Windows.Forms.Padding(0)
        Me.TSentenceNo.Name = "TSentenceNo"
        Me.TSentenceNo.Size = New System.Drawing.Size(52, 36)
        Me.TSentenceNo.TabIndex = 3
        '
        'BPrevious
        '
        Me.BPrevious.Enabled = False
        Me.BPrevious.Location = New System.Drawing.Point(11, 41)
        Me.BPrevious.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.BPrevious.Name = "BPrevious"
        Me.BPrevious.Size = New System.Drawing.Size(80, 34)
        Me.BPrevious.TabIndex = 1
        Me.BPrevious.Text = "پچھلا"
        Me.BPrevious.UseVisualStyleBackColor = True
        '
        'BSave
        '
        Me.BSave.Location = New System.Drawing.Point(324, 41)
        Me.BSave.Name = "BSave"
        Me.BSave.Size = New System.Drawing.Size(104, 34)
        Me.BSave.TabIndex = 5
        Me.BSave.Text = "محفوظ کریں"
        Me.BSave.UseVisualStyleBackColor = True
        '
        'Lword
        '
        Me.Lword.BackColor = System.Drawing.Color.Lime
        Me.Lword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lword.ForeColor = System.Drawing.Color.Red
        Me.Lword.Location = New System.Drawing.Point(434, 41)
        Me.Lword.Name = "Lword"
        Me.Lword.Size = New System.Drawing.Size(97, 34)
        Me.Lword.TabIndex = 7
        Me.Lword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LPos1
        '
        Me.LPos1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LPos1.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPos1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LPos1.Location = New System.Drawing.Point(537, 41)
        Me.LPos1.Name = "LPos1"
        Me.LPos1.Size = New System.Drawing.Size(60, 34)
        Me.LPos1.TabIndex = 8
        Me.LPos1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TTotalSentence
        '
        Me.TTotalSentence.Location = New System.Drawing.Point(100, 43)
        Me.TTotalSentence.Name = "TTotalSentence"
        Me.TTotalSentence.Size = New System.Drawing.Size(74, 34)
        Me.TTotalSentence.TabIndex = 9
        Me.TTotalSentence.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LPos2
        '
        Me.LPos2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LPos2.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPos2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LPos2.Location = New System.Drawing.Point(603, 41)
        Me.LPos2.Name = "LPos2"
        Me.LPos2.Size = New System.Drawing.Size(60, 34)
        Me.LPos2.TabIndex = 10
        Me.LPos2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LPos3
        '
        Me.LPos3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LPos3.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPos3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LPos3.Location = New System.Drawing.Point(669, 41)
        Me.LPos3.Name = "LPos3"
        Me.LPos3.Size = New System.Drawing.Size(60, 34)
        Me.LPos3.TabIndex = 11
        Me.LPos3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LPos4
        '
        Me.LPos4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LPos4.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPos4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LPos4.Location = New System.Drawing.Point(735, 41)
        Me.LPos4.Name = "LPos4"
        Me.LPos4.Size = New System.Drawing.Size(60, 34)
        Me.LPos4.TabIndex = 12
        Me.LPos4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 28.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.LPos4)
        Me.Controls.Add(Me.LPos3)
        Me.Controls.Add(Me.LPos2)
        Me.Controls.Add(Me.TTotalSentence)
        Me.Controls.Add(Me.LPos1)
        Me.Controls.Add(Me.Lword)
        Me.Controls.Add(Me.BSave)
        Me.Controls.Add(Me.BPrevious)
        Me.Controls.Add(Me.TSentenceNo)
        Me.Controls.Add(Me.BNext)
        Me.Controls.Add(Me.TSentence)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Nafees Web Naskh", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.Text = "شارح اجزائے کلام"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TSentence As System.Windows.Forms.TextBox
    Friend WithEvents BNext As System.Windows.Forms.Button
    Friend WithEvents TSentenceNo As System.Windows.Forms.TextBox
    Friend WithEvents BPrevious As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BSave As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MBuildHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lword As System.Windows.Forms.Label
    Friend WithEvents LPos1 As System.Windows.Forms.Label
    Friend WithEvents TTotalSentence As System.Windows.Forms.Label
    Friend WithEvents LPos2 As System.Windows.Forms.Label
    Friend WithEvents LPos3 As System.Windows.Forms.Label
    Friend WithEvents LPos4 As System.Windows.Forms.Label

End Class
