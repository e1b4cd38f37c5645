Partial Class QLSettings
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ttQLConfig As System.Windows.Forms.ToolTip
    Friend WithEvents ckbEnableQL As System.Windows.Forms.CheckBox
    Friend WithEvents Divider4 As System.Windows.Forms.PictureBox
    Friend WithEvents picCalendar As System.Windows.Forms.PictureBox
    Friend WithEvents lblCalDaysAfter As System.Windows.Forms.Label
    Friend WithEvents ckbEnableCalendar As System.Windows.Forms.CheckBox
    Friend WithEvents Divder1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCalDaysBefore As System.Windows.Forms.Label
    Friend WithEvents txbCalDaysBefore As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblContacts As System.Windows.Forms.Label
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents btnCalSelFolders As System.Windows.Forms.Button
    Friend WithEvents btnCalSelData As System.Windows.Forms.Button
    Friend WithEvents Divider2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnAdvanced As System.Windows.Forms.Button
    Friend WithEvents picContacts As System.Windows.Forms.PictureBox
    Friend WithEvents btnEraseNow As System.Windows.Forms.Button
    Friend WithEvents btnCollectNow As System.Windows.Forms.Button
    Friend WithEvents ckbEnableContacts As System.Windows.Forms.CheckBox
    Friend WithEvents btnConSelFolders As System.Windows.Forms.Button
    Friend WithEvents lblTskDaysAfter As System.Windows.Forms.Label
    Friend WithEvents btnConSelData As System.Windows.Forms.Button
    Friend WithEvents btnTskSelFolders As System.Windows.Forms.Button
    Friend WithEvents btnTskSelData As System.Windows.Forms.Button
    Friend WithEvents picTasks As System.Windows.Forms.PictureBox
    Friend WithEvents lblCalendar As System.Windows.Forms.Label
    Friend WithEvents ckbEnableTasks As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Divider3 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTskDaysBefore As System.Windows.Forms.Label
    Friend WithEvents lblTasks As System.Windows.Forms.Label
    Friend WithEvents txbCalDaysAfter As System.Windows.Forms.TextBox
    Friend WithEvents txbTskDaysAfter As System.Windows.Forms.TextBox
    Friend WithEvents txbTskDaysBefore As System.Windows.Forms.TextBox
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(QLSettings))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnAbout = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnCalSelFolders = New System.Windows.Forms.Button
        Me.btnCalSelData = New System.Windows.Forms.Button
        Me.btnAdvanced = New System.Windows.Forms.Button
        Me.btnEraseNow = New System.Windows.Forms.Button
        Me.btnCollectNow = New System.Windows.Forms.Button
        Me.btnConSelFolders = New System.Windows.Forms.Button
        Me.btnConSelData = New System.Windows.Forms.Button
        Me.btnTskSelFolders = New System.Windows.Forms.Button
        Me.btnTskSelData = New System.Windows.Forms.Button
        Me.picTasks = New System.Windows.Forms.PictureBox
        Me.ckbEnableTasks = New System.Windows.Forms.CheckBox
        Me.Divider3 = New System.Windows.Forms.PictureBox
        Me.lblTskDaysBefore = New System.Windows.Forms.Label
        Me.lblTasks = New System.Windows.Forms.Label
        Me.txbTskDaysAfter = New System.Windows.Forms.TextBox
        Me.txbTskDaysBefore = New System.Windows.Forms.TextBox
        Me.lblTskDaysAfter = New System.Windows.Forms.Label
        Me.picContacts = New System.Windows.Forms.PictureBox
        Me.lblContacts = New System.Windows.Forms.Label
        Me.Divider2 = New System.Windows.Forms.PictureBox
        Me.ckbEnableContacts = New System.Windows.Forms.CheckBox
        Me.txbCalDaysAfter = New System.Windows.Forms.TextBox
        Me.lblCalendar = New System.Windows.Forms.Label
        Me.txbCalDaysBefore = New System.Windows.Forms.TextBox
        Me.lblCalDaysBefore = New System.Windows.Forms.Label
        Me.Divder1 = New System.Windows.Forms.PictureBox
        Me.ckbEnableCalendar = New System.Windows.Forms.CheckBox
        Me.lblCalDaysAfter = New System.Windows.Forms.Label
        Me.picCalendar = New System.Windows.Forms.PictureBox
        Me.Divider4 = New System.Windows.Forms.PictureBox
        Me.ckbEnableQL = New System.Windows.Forms.CheckBox
        Me.ttQLConfig = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(192, 392)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(104, 24)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "<OK>"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(304, 392)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(104, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "<Cancel>"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(16, 368)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(104, 24)
        Me.btnHelp.TabIndex = 26
        Me.btnHelp.Text = "<Help>"
        '
        'btnAbout
        '
        Me.btnAbout.Location = New System.Drawing.Point(16, 392)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(104, 24)
        Me.btnAbout.TabIndex = 27
        Me.btnAbout.Text = "<About>"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(16, 364)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(392, 1)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'btnCalSelFolders
        '
        Me.btnCalSelFolders.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCalSelFolders.Location = New System.Drawing.Point(288, 56)
        Me.btnCalSelFolders.Name = "btnCalSelFolders"
        Me.btnCalSelFolders.Size = New System.Drawing.Size(112, 32)
        Me.btnCalSelFolders.TabIndex = 9
        Me.btnCalSelFolders.Text = "<Select Folders>"
        '
        'btnCalSelData
        '
        Me.btnCalSelData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCalSelData.Location = New System.Drawing.Point(288, 88)
        Me.btnCalSelData.Name = "btnCalSelData"
        Me.btnCalSelData.Size = New System.Drawing.Size(112, 32)
        Me.btnCalSelData.TabIndex = 10
        Me.btnCalSelData.Text = "<Select Data>"
        '
        'btnAdvanced
        '
        Me.btnAdvanced.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnAdvanced.Location = New System.Drawing.Point(280, 320)
        Me.btnAdvanced.Name = "btnAdvanced"
        Me.btnAdvanced.Size = New System.Drawing.Size(120, 32)
        Me.btnAdvanced.TabIndex = 25
        Me.btnAdvanced.Text = "<Advanced>"
        '
        'btnEraseNow
        '
        Me.btnEraseNow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnEraseNow.Location = New System.Drawing.Point(24, 328)
        Me.btnEraseNow.Name = "btnEraseNow"
        Me.btnEraseNow.Size = New System.Drawing.Size(160, 32)
        Me.btnEraseNow.TabIndex = 24
        Me.btnEraseNow.Text = "<Erase Data Now>"
        '
        'btnCollectNow
        '
        Me.btnCollectNow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCollectNow.Location = New System.Drawing.Point(24, 296)
        Me.btnCollectNow.Name = "btnCollectNow"
        Me.btnCollectNow.Size = New System.Drawing.Size(160, 32)
        Me.btnCollectNow.TabIndex = 23
        Me.btnCollectNow.Text = "<Collect Data Now>"
        '
        'btnConSelFolders
        '
        Me.btnConSelFolders.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnConSelFolders.Location = New System.Drawing.Point(288, 136)
        Me.btnConSelFolders.Name = "btnConSelFolders"
        Me.btnConSelFolders.Size = New System.Drawing.Size(112, 32)
        Me.btnConSelFolders.TabIndex = 13
        Me.btnConSelFolders.Text = "<Select Folders>"
        '
        'btnConSelData
        '
        Me.btnConSelData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnConSelData.Location = New System.Drawing.Point(288, 168)
        Me.btnConSelData.Name = "btnConSelData"
        Me.btnConSelData.Size = New System.Drawing.Size(112, 32)
        Me.btnConSelData.TabIndex = 14
        Me.btnConSelData.Text = "<Select Data>"
        '
        'btnTskSelFolders
        '
        Me.btnTskSelFolders.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTskSelFolders.Location = New System.Drawing.Point(288, 216)
        Me.btnTskSelFolders.Name = "btnTskSelFolders"
        Me.btnTskSelFolders.Size = New System.Drawing.Size(112, 32)
        Me.btnTskSelFolders.TabIndex = 21
        Me.btnTskSelFolders.Text = "<Select Folders>"
        '
        'btnTskSelData
        '
        Me.btnTskSelData.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnTskSelData.Location = New System.Drawing.Point(288, 248)
        Me.btnTskSelData.Name = "btnTskSelData"
        Me.btnTskSelData.Size = New System.Drawing.Size(112, 32)
        Me.btnTskSelData.TabIndex = 22
        Me.btnTskSelData.Text = "<Select Data>"
        '
        'picTasks
        '
        Me.picTasks.Image = CType(resources.GetObject("picTasks.Image"), System.Drawing.Bitmap)
        Me.picTasks.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picTasks.Location = New System.Drawing.Point(24, 224)
        Me.picTasks.Name = "picTasks"
        Me.picTasks.Size = New System.Drawing.Size(32, 32)
        Me.picTasks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTasks.TabIndex = 64
        Me.picTasks.TabStop = False
        '
        'ckbEnableTasks
        '
        Me.ckbEnableTasks.Checked = True
        Me.ckbEnableTasks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEnableTasks.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckbEnableTasks.Location = New System.Drawing.Point(80, 208)
        Me.ckbEnableTasks.Name = "ckbEnableTasks"
        Me.ckbEnableTasks.Size = New System.Drawing.Size(208, 24)
        Me.ckbEnableTasks.TabIndex = 16
        Me.ckbEnableTasks.Text = "<Collect Tasks data>"
        '
        'Divider3
        '
        Me.Divider3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Divider3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Divider3.Location = New System.Drawing.Point(80, 208)
        Me.Divider3.Name = "Divider3"
        Me.Divider3.Size = New System.Drawing.Size(322, 1)
        Me.Divider3.TabIndex = 66
        Me.Divider3.TabStop = False
        '
        'lblTskDaysBefore
        '
        Me.lblTskDaysBefore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTskDaysBefore.Location = New System.Drawing.Point(128, 232)
        Me.lblTskDaysBefore.Name = "lblTskDaysBefore"
        Me.lblTskDaysBefore.Size = New System.Drawing.Size(136, 16)
        Me.lblTskDaysBefore.TabIndex = 18
        Me.lblTskDaysBefore.Text = "<Days Before Today>"
        Me.lblTskDaysBefore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTasks
        '
        Me.lblTasks.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTasks.Location = New System.Drawing.Point(16, 200)
        Me.lblTasks.Name = "lblTasks"
        Me.lblTasks.Size = New System.Drawing.Size(64, 16)
        Me.lblTasks.TabIndex = 15
        Me.lblTasks.Text = "<Tasks>"
        '
        'txbTskDaysAfter
        '
        Me.txbTskDaysAfter.Location = New System.Drawing.Point(104, 256)
        Me.txbTskDaysAfter.Name = "txbTskDaysAfter"
        Me.txbTskDaysAfter.Size = New System.Drawing.Size(24, 20)
        Me.txbTskDaysAfter.TabIndex = 19
        Me.txbTskDaysAfter.Text = "7"
        '
        'txbTskDaysBefore
        '
        Me.txbTskDaysBefore.Location = New System.Drawing.Point(104, 232)
        Me.txbTskDaysBefore.Name = "txbTskDaysBefore"
        Me.txbTskDaysBefore.Size = New System.Drawing.Size(24, 20)
        Me.txbTskDaysBefore.TabIndex = 17
        Me.txbTskDaysBefore.Text = "2"
        '
        'lblTskDaysAfter
        '
        Me.lblTskDaysAfter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblTskDaysAfter.Location = New System.Drawing.Point(128, 256)
        Me.lblTskDaysAfter.Name = "lblTskDaysAfter"
        Me.lblTskDaysAfter.Size = New System.Drawing.Size(136, 16)
        Me.lblTskDaysAfter.TabIndex = 20
        Me.lblTskDaysAfter.Text = "<Days After Today>"
        Me.lblTskDaysAfter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picContacts
        '
        Me.picContacts.Image = CType(resources.GetObject("picContacts.Image"), System.Drawing.Bitmap)
        Me.picContacts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picContacts.Location = New System.Drawing.Point(24, 144)
        Me.picContacts.Name = "picContacts"
        Me.picContacts.Size = New System.Drawing.Size(32, 32)
        Me.picContacts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picContacts.TabIndex = 62
        Me.picContacts.TabStop = False
        '
        'lblContacts
        '
        Me.lblContacts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblContacts.Location = New System.Drawing.Point(16, 120)
        Me.lblContacts.Name = "lblContacts"
        Me.lblContacts.Size = New System.Drawing.Size(64, 16)
        Me.lblContacts.TabIndex = 11
        Me.lblContacts.Text = "<Contacts>"
        '
        'Divider2
        '
        Me.Divider2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Divider2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Divider2.Location = New System.Drawing.Point(80, 128)
        Me.Divider2.Name = "Divider2"
        Me.Divider2.Size = New System.Drawing.Size(322, 1)
        Me.Divider2.TabIndex = 61
        Me.Divider2.TabStop = False
        '
        'ckbEnableContacts
        '
        Me.ckbEnableContacts.Checked = True
        Me.ckbEnableContacts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEnableContacts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckbEnableContacts.Location = New System.Drawing.Point(80, 128)
        Me.ckbEnableContacts.Name = "ckbEnableContacts"
        Me.ckbEnableContacts.Size = New System.Drawing.Size(208, 24)
        Me.ckbEnableContacts.TabIndex = 12
        Me.ckbEnableContacts.Text = "<Collect Contacts data>"
        '
        'txbCalDaysAfter
        '
        Me.txbCalDaysAfter.Location = New System.Drawing.Point(104, 96)
        Me.txbCalDaysAfter.Name = "txbCalDaysAfter"
        Me.txbCalDaysAfter.Size = New System.Drawing.Size(24, 20)
        Me.txbCalDaysAfter.TabIndex = 7
        Me.txbCalDaysAfter.Text = "7"
        '
        'lblCalendar
        '
        Me.lblCalendar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCalendar.Location = New System.Drawing.Point(16, 40)
        Me.lblCalendar.Name = "lblCalendar"
        Me.lblCalendar.Size = New System.Drawing.Size(64, 16)
        Me.lblCalendar.TabIndex = 3
        Me.lblCalendar.Text = "<Calendar>"
        '
        'txbCalDaysBefore
        '
        Me.txbCalDaysBefore.Location = New System.Drawing.Point(104, 72)
        Me.txbCalDaysBefore.Name = "txbCalDaysBefore"
        Me.txbCalDaysBefore.Size = New System.Drawing.Size(24, 20)
        Me.txbCalDaysBefore.TabIndex = 5
        Me.txbCalDaysBefore.Text = "2"
        '
        'lblCalDaysBefore
        '
        Me.lblCalDaysBefore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCalDaysBefore.Location = New System.Drawing.Point(128, 72)
        Me.lblCalDaysBefore.Name = "lblCalDaysBefore"
        Me.lblCalDaysBefore.Size = New System.Drawing.Size(136, 16)
        Me.lblCalDaysBefore.TabIndex = 6
        Me.lblCalDaysBefore.Text = "<Days Before Today>"
        Me.lblCalDaysBefore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Divder1
        '
        Me.Divder1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Divder1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Divder1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Divder1.Location = New System.Drawing.Point(80, 48)
        Me.Divder1.Name = "Divder1"
        Me.Divder1.Size = New System.Drawing.Size(322, 1)
        Me.Divder1.TabIndex = 60
        Me.Divder1.TabStop = False
        '
        'ckbEnableCalendar
        '
        Me.ckbEnableCalendar.Checked = True
        Me.ckbEnableCalendar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEnableCalendar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckbEnableCalendar.Location = New System.Drawing.Point(80, 48)
        Me.ckbEnableCalendar.Name = "ckbEnableCalendar"
        Me.ckbEnableCalendar.Size = New System.Drawing.Size(208, 24)
        Me.ckbEnableCalendar.TabIndex = 4
        Me.ckbEnableCalendar.Text = "<Collect Calendar data>"
        '
        'lblCalDaysAfter
        '
        Me.lblCalDaysAfter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblCalDaysAfter.Location = New System.Drawing.Point(128, 96)
        Me.lblCalDaysAfter.Name = "lblCalDaysAfter"
        Me.lblCalDaysAfter.Size = New System.Drawing.Size(136, 16)
        Me.lblCalDaysAfter.TabIndex = 8
        Me.lblCalDaysAfter.Text = "<Days After Today>"
        Me.lblCalDaysAfter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picCalendar
        '
        Me.picCalendar.Image = CType(resources.GetObject("picCalendar.Image"), System.Drawing.Bitmap)
        Me.picCalendar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picCalendar.Location = New System.Drawing.Point(24, 64)
        Me.picCalendar.Name = "picCalendar"
        Me.picCalendar.Size = New System.Drawing.Size(32, 32)
        Me.picCalendar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCalendar.TabIndex = 69
        Me.picCalendar.TabStop = False
        '
        'Divider4
        '
        Me.Divider4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Divider4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Divider4.Location = New System.Drawing.Point(24, 288)
        Me.Divider4.Name = "Divider4"
        Me.Divider4.Size = New System.Drawing.Size(378, 1)
        Me.Divider4.TabIndex = 68
        Me.Divider4.TabStop = False
        '
        'ckbEnableQL
        '
        Me.ckbEnableQL.Checked = True
        Me.ckbEnableQL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEnableQL.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ckbEnableQL.Location = New System.Drawing.Point(8, 8)
        Me.ckbEnableQL.Name = "ckbEnableQL"
        Me.ckbEnableQL.Size = New System.Drawing.Size(328, 24)
        Me.ckbEnableQL.TabIndex = 2
        Me.ckbEnableQL.Text = "<Enable QuickLook Data Collection>"
        '
        'ttQLConfig
        '
        Me.ttQLConfig.AutoPopDelay = 5000
        Me.ttQLConfig.InitialDelay = 1000
        Me.ttQLConfig.ReshowDelay = 300
        '
        'QLSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(416, 426)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Divider3, Me.btnCalSelFolders, Me.btnCalSelData, Me.btnAdvanced, Me.btnEraseNow, Me.btnCollectNow, Me.btnConSelFolders, Me.btnConSelData, Me.btnTskSelFolders, Me.btnTskSelData, Me.picTasks, Me.ckbEnableTasks, Me.lblTskDaysBefore, Me.lblTasks, Me.txbTskDaysAfter, Me.txbTskDaysBefore, Me.lblTskDaysAfter, Me.picContacts, Me.lblContacts, Me.Divider2, Me.ckbEnableContacts, Me.txbCalDaysAfter, Me.lblCalendar, Me.txbCalDaysBefore, Me.lblCalDaysBefore, Me.Divder1, Me.ckbEnableCalendar, Me.lblCalDaysAfter, Me.picCalendar, Me.Divider4, Me.ckbEnableQL, Me.PictureBox1, Me.btnAbout, Me.btnHelp, Me.btnCancel, Me.btnOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QLSettings"
        Me.Text = "<QuickLook Settings>"
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
