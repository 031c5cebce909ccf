<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DebugLog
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
        Me.TextBox_log = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox_log
        '
        Me.TextBox_log.Location = New System.Drawing.Point(12, 12)
        Me.TextBox_log.Multiline = True
        Me.TextBox_log.Name = "TextBox_log"
        Me.TextBox_log.ReadOnly = True
        Me.TextBox_log.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_log.Size = New System.Drawing.Size(576, 376)
        Me.TextBox_log.TabIndex = 0
        '
        'DebugLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.TextBox_log)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DebugLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuickClipBoard Debug Log"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents TextBox_log As TextBox
End Class
