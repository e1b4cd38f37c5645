Partial Class QLProgress
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblOverall As System.Windows.Forms.Label
    Friend WithEvents lblFolder As System.Windows.Forms.Label
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents pbFolder As System.Windows.Forms.ProgressBar
    Friend WithEvents pbOverall As System.Windows.Forms.ProgressBar

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pbOverall = New System.Windows.Forms.ProgressBar
        Me.pbFolder = New System.Windows.Forms.ProgressBar
        Me.lblFolder = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblHeader = New System.Windows.Forms.Label
        Me.lblOverall = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pbOverall
        '
        Me.pbOverall.Location = New System.Drawing.Point(24, 80)
        Me.pbOverall.Name = "pbOverall"
        Me.pbOverall.Size = New System.Drawing.Size(376, 16)
        Me.pbOverall.TabIndex = 0
        '
        'pbFolder
        '
        Me.pbFolder.Location = New System.Drawing.Point(24, 136)
        Me.pbFolder.Name = "pbFolder"
        Me.pbFolder.Size = New System.Drawing.Size(376, 16)
        Me.pbFolder.TabIndex = 1
        '
        'lblFolder
        '
        Me.lblFolder.Location = New System.Drawing.Point(24, 112)
        Me.lblFolder.Name = "lblFolder"
        Me.lblFolder.Size = New System.Drawing.Size(376, 16)
        Me.lblFolder.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(144, 168)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(120, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "<Cancel>"
        '
        'lblHeader
        '
        Me.lblHeader.Location = New System.Drawing.Point(24, 16)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(376, 24)
        Me.lblHeader.TabIndex = 4
        Me.lblHeader.Text = "<QuickLook is gathering the requested data...>"
        '
        'lblOverall
        '
        Me.lblOverall.Location = New System.Drawing.Point(24, 56)
        Me.lblOverall.Name = "lblOverall"
        Me.lblOverall.Size = New System.Drawing.Size(376, 16)
        Me.lblOverall.TabIndex = 5
        '
        'QLProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(424, 202)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblOverall, Me.lblHeader, Me.btnCancel, Me.lblFolder, Me.pbFolder, Me.pbOverall})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "QLProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "<QuickLook>"
        Me.ResumeLayout(False)

    End Sub

End Class
