<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpTutorial
    Inherits DevExpress.XtraEditors.XtraForm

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
        Me.txtTutorial = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtTutorial
        '
        Me.txtTutorial.BackColor = System.Drawing.Color.White
        Me.txtTutorial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTutorial.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtTutorial.Location = New System.Drawing.Point(0, 0)
        Me.txtTutorial.Multiline = True
        Me.txtTutorial.Name = "txtTutorial"
        Me.txtTutorial.ReadOnly = True
        Me.txtTutorial.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTutorial.Size = New System.Drawing.Size(784, 561)
        Me.txtTutorial.TabIndex = 0
        Me.txtTutorial.TabStop = False
        '
        'HelpTutorial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.txtTutorial)
        Me.Name = "HelpTutorial"
        Me.Text = "Help Tutorial"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtTutorial As System.Windows.Forms.TextBox
End Class
