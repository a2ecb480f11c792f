<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContextForm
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
        Me.TContext = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TContext
        '
        Me.TContext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TContext.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TContext.Location = New System.Drawing.Point(0, 0)
        Me.TContext.Multiline = True
        Me.TContext.Name = "TContext"
        Me.TContext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TContext.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TContext.Size = New System.Drawing.Size(692, 473)
        Me.TContext.TabIndex = 0
        '
        'ContextForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 473)
        Me.Controls.Add(Me.TContext)
        Me.Name = "ContextForm"
        Me.Text = "Context"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TContext As System.Windows.Forms.TextBox
End Class
