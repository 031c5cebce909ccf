<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Changelog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TextBox_changelog = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox_changelog
        '
        Me.TextBox_changelog.Location = New System.Drawing.Point(12, 12)
        Me.TextBox_changelog.Multiline = True
        Me.TextBox_changelog.Name = "TextBox_changelog"
        Me.TextBox_changelog.ReadOnly = True
        Me.TextBox_changelog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_changelog.Size = New System.Drawing.Size(396, 236)
        Me.TextBox_changelog.TabIndex = 0
        '
        'Changelog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 260)
        Me.Controls.Add(Me.TextBox_changelog)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Changelog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuickClipBoard Changelog"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents TextBox_changelog As TextBox
End Class
