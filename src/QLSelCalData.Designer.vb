Partial Class QLSelCalData
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents gbCalData As System.Windows.Forms.GroupBox
    Friend WithEvents ckbStartTime As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSubject As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ckbBody As System.Windows.Forms.CheckBox
    Friend WithEvents ckbLocation As System.Windows.Forms.CheckBox
    Friend WithEvents ckbEndTime As System.Windows.Forms.CheckBox
    Friend WithEvents ckbOrganizer As System.Windows.Forms.CheckBox
    Friend WithEvents ckbBusyStatus As System.Windows.Forms.CheckBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents ckbReqAttendees As System.Windows.Forms.CheckBox
    Friend WithEvents ckbOptAttendees As System.Windows.Forms.CheckBox
    Friend WithEvents ckbRecurring As System.Windows.Forms.CheckBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(QLSelCalData))
        Me.ckbStartTime = New System.Windows.Forms.CheckBox
        Me.ckbSubject = New System.Windows.Forms.CheckBox
        Me.ckbLocation = New System.Windows.Forms.CheckBox
        Me.ckbEndTime = New System.Windows.Forms.CheckBox
        Me.ckbOrganizer = New System.Windows.Forms.CheckBox
        Me.ckbReqAttendees = New System.Windows.Forms.CheckBox
        Me.ckbOptAttendees = New System.Windows.Forms.CheckBox
        Me.ckbRecurring = New System.Windows.Forms.CheckBox
        Me.ckbBusyStatus = New System.Windows.Forms.CheckBox
        Me.ckbBody = New System.Windows.Forms.CheckBox
        Me.gbCalData = New System.Windows.Forms.GroupBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblHeader = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'ckbStartTime
        '
        Me.ckbStartTime.AccessibleDescription = CType(resources.GetObject("ckbStartTime.AccessibleDescription"), String)
        Me.ckbStartTime.AccessibleName = CType(resources.GetObject("ckbStartTime.AccessibleName"), String)
        Me.ckbStartTime.Anchor = CType(resources.GetObject("ckbStartTime.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbStartTime.Appearance = CType(resources.GetObject("ckbStartTime.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbStartTime.BackgroundImage = CType(resources.GetObject("ckbStartTime.BackgroundImage"), System.Drawing.Image)
        Me.ckbStartTime.CheckAlign = CType(resources.GetObject("ckbStartTime.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbStartTime.Checked = True
        Me.ckbStartTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbStartTime.Dock = CType(resources.GetObject("ckbStartTime.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbStartTime.Enabled = CType(resources.GetObject("ckbStartTime.Enabled"), Boolean)
        Me.ckbStartTime.FlatStyle = CType(resources.GetObject("ckbStartTime.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbStartTime.Font = CType(resources.GetObject("ckbStartTime.Font"), System.Drawing.Font)
        Me.ckbStartTime.Image = CType(resources.GetObject("ckbStartTime.Image"), System.Drawing.Image)
        Me.ckbStartTime.ImageAlign = CType(resources.GetObject("ckbStartTime.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbStartTime.ImageIndex = CType(resources.GetObject("ckbStartTime.ImageIndex"), Integer)
        Me.ckbStartTime.ImeMode = CType(resources.GetObject("ckbStartTime.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbStartTime.Location = CType(resources.GetObject("ckbStartTime.Location"), System.Drawing.Point)
        Me.ckbStartTime.Name = "ckbStartTime"
        Me.ckbStartTime.RightToLeft = CType(resources.GetObject("ckbStartTime.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbStartTime.Size = CType(resources.GetObject("ckbStartTime.Size"), System.Drawing.Size)
        Me.ckbStartTime.TabIndex = CType(resources.GetObject("ckbStartTime.TabIndex"), Integer)
        Me.ckbStartTime.Text = resources.GetString("ckbStartTime.Text")
        Me.ckbStartTime.TextAlign = CType(resources.GetObject("ckbStartTime.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbStartTime.Visible = CType(resources.GetObject("ckbStartTime.Visible"), Boolean)
        '
        'ckbSubject
        '
        Me.ckbSubject.AccessibleDescription = CType(resources.GetObject("ckbSubject.AccessibleDescription"), String)
        Me.ckbSubject.AccessibleName = CType(resources.GetObject("ckbSubject.AccessibleName"), String)
        Me.ckbSubject.Anchor = CType(resources.GetObject("ckbSubject.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbSubject.Appearance = CType(resources.GetObject("ckbSubject.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbSubject.BackgroundImage = CType(resources.GetObject("ckbSubject.BackgroundImage"), System.Drawing.Image)
        Me.ckbSubject.CheckAlign = CType(resources.GetObject("ckbSubject.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbSubject.Checked = True
        Me.ckbSubject.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSubject.Dock = CType(resources.GetObject("ckbSubject.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbSubject.Enabled = CType(resources.GetObject("ckbSubject.Enabled"), Boolean)
        Me.ckbSubject.FlatStyle = CType(resources.GetObject("ckbSubject.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbSubject.Font = CType(resources.GetObject("ckbSubject.Font"), System.Drawing.Font)
        Me.ckbSubject.Image = CType(resources.GetObject("ckbSubject.Image"), System.Drawing.Image)
        Me.ckbSubject.ImageAlign = CType(resources.GetObject("ckbSubject.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbSubject.ImageIndex = CType(resources.GetObject("ckbSubject.ImageIndex"), Integer)
        Me.ckbSubject.ImeMode = CType(resources.GetObject("ckbSubject.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbSubject.Location = CType(resources.GetObject("ckbSubject.Location"), System.Drawing.Point)
        Me.ckbSubject.Name = "ckbSubject"
        Me.ckbSubject.RightToLeft = CType(resources.GetObject("ckbSubject.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbSubject.Size = CType(resources.GetObject("ckbSubject.Size"), System.Drawing.Size)
        Me.ckbSubject.TabIndex = CType(resources.GetObject("ckbSubject.TabIndex"), Integer)
        Me.ckbSubject.Text = resources.GetString("ckbSubject.Text")
        Me.ckbSubject.TextAlign = CType(resources.GetObject("ckbSubject.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbSubject.Visible = CType(resources.GetObject("ckbSubject.Visible"), Boolean)
        '
        'ckbLocation
        '
        Me.ckbLocation.AccessibleDescription = CType(resources.GetObject("ckbLocation.AccessibleDescription"), String)
        Me.ckbLocation.AccessibleName = CType(resources.GetObject("ckbLocation.AccessibleName"), String)
        Me.ckbLocation.Anchor = CType(resources.GetObject("ckbLocation.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbLocation.Appearance = CType(resources.GetObject("ckbLocation.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbLocation.BackgroundImage = CType(resources.GetObject("ckbLocation.BackgroundImage"), System.Drawing.Image)
        Me.ckbLocation.CheckAlign = CType(resources.GetObject("ckbLocation.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbLocation.Checked = True
        Me.ckbLocation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbLocation.Dock = CType(resources.GetObject("ckbLocation.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbLocation.Enabled = CType(resources.GetObject("ckbLocation.Enabled"), Boolean)
        Me.ckbLocation.FlatStyle = CType(resources.GetObject("ckbLocation.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbLocation.Font = CType(resources.GetObject("ckbLocation.Font"), System.Drawing.Font)
        Me.ckbLocation.Image = CType(resources.GetObject("ckbLocation.Image"), System.Drawing.Image)
        Me.ckbLocation.ImageAlign = CType(resources.GetObject("ckbLocation.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbLocation.ImageIndex = CType(resources.GetObject("ckbLocation.ImageIndex"), Integer)
        Me.ckbLocation.ImeMode = CType(resources.GetObject("ckbLocation.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbLocation.Location = CType(resources.GetObject("ckbLocation.Location"), System.Drawing.Point)
        Me.ckbLocation.Name = "ckbLocation"
        Me.ckbLocation.RightToLeft = CType(resources.GetObject("ckbLocation.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbLocation.Size = CType(resources.GetObject("ckbLocation.Size"), System.Drawing.Size)
        Me.ckbLocation.TabIndex = CType(resources.GetObject("ckbLocation.TabIndex"), Integer)
        Me.ckbLocation.Text = resources.GetString("ckbLocation.Text")
        Me.ckbLocation.TextAlign = CType(resources.GetObject("ckbLocation.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbLocation.Visible = CType(resources.GetObject("ckbLocation.Visible"), Boolean)
        '
        'ckbEndTime
        '
        Me.ckbEndTime.AccessibleDescription = CType(resources.GetObject("ckbEndTime.AccessibleDescription"), String)
        Me.ckbEndTime.AccessibleName = CType(resources.GetObject("ckbEndTime.AccessibleName"), String)
        Me.ckbEndTime.Anchor = CType(resources.GetObject("ckbEndTime.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbEndTime.Appearance = CType(resources.GetObject("ckbEndTime.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbEndTime.BackgroundImage = CType(resources.GetObject("ckbEndTime.BackgroundImage"), System.Drawing.Image)
        Me.ckbEndTime.CheckAlign = CType(resources.GetObject("ckbEndTime.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbEndTime.Checked = True
        Me.ckbEndTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEndTime.Dock = CType(resources.GetObject("ckbEndTime.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbEndTime.Enabled = CType(resources.GetObject("ckbEndTime.Enabled"), Boolean)
        Me.ckbEndTime.FlatStyle = CType(resources.GetObject("ckbEndTime.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbEndTime.Font = CType(resources.GetObject("ckbEndTime.Font"), System.Drawing.Font)
        Me.ckbEndTime.Image = CType(resources.GetObject("ckbEndTime.Image"), System.Drawing.Image)
        Me.ckbEndTime.ImageAlign = CType(resources.GetObject("ckbEndTime.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbEndTime.ImageIndex = CType(resources.GetObject("ckbEndTime.ImageIndex"), Integer)
        Me.ckbEndTime.ImeMode = CType(resources.GetObject("ckbEndTime.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbEndTime.Location = CType(resources.GetObject("ckbEndTime.Location"), System.Drawing.Point)
        Me.ckbEndTime.Name = "ckbEndTime"
        Me.ckbEndTime.RightToLeft = CType(resources.GetObject("ckbEndTime.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbEndTime.Size = CType(resources.GetObject("ckbEndTime.Size"), System.Drawing.Size)
        Me.ckbEndTime.TabIndex = CType(resources.GetObject("ckbEndTime.TabIndex"), Integer)
        Me.ckbEndTime.Text = resources.GetString("ckbEndTime.Text")
        Me.ckbEndTime.TextAlign = CType(resources.GetObject("ckbEndTime.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbEndTime.Visible = CType(resources.GetObject("ckbEndTime.Visible"), Boolean)
        '
        'ckbOrganizer
        '
        Me.ckbOrganizer.AccessibleDescription = CType(resources.GetObject("ckbOrganizer.AccessibleDescription"), String)
        Me.ckbOrganizer.AccessibleName = CType(resources.GetObject("ckbOrganizer.AccessibleName"), String)
        Me.ckbOrganizer.Anchor = CType(resources.GetObject("ckbOrganizer.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbOrganizer.Appearance = CType(resources.GetObject("ckbOrganizer.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbOrganizer.BackgroundImage = CType(resources.GetObject("ckbOrganizer.BackgroundImage"), System.Drawing.Image)
        Me.ckbOrganizer.CheckAlign = CType(resources.GetObject("ckbOrganizer.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbOrganizer.Checked = True
        Me.ckbOrganizer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbOrganizer.Dock = CType(resources.GetObject("ckbOrganizer.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbOrganizer.Enabled = CType(resources.GetObject("ckbOrganizer.Enabled"), Boolean)
        Me.ckbOrganizer.FlatStyle = CType(resources.GetObject("ckbOrganizer.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbOrganizer.Font = CType(resources.GetObject("ckbOrganizer.Font"), System.Drawing.Font)
        Me.ckbOrganizer.Image = CType(resources.GetObject("ckbOrganizer.Image"), System.Drawing.Image)
        Me.ckbOrganizer.ImageAlign = CType(resources.GetObject("ckbOrganizer.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbOrganizer.ImageIndex = CType(resources.GetObject("ckbOrganizer.ImageIndex"), Integer)
        Me.ckbOrganizer.ImeMode = CType(resources.GetObject("ckbOrganizer.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbOrganizer.Location = CType(resources.GetObject("ckbOrganizer.Location"), System.Drawing.Point)
        Me.ckbOrganizer.Name = "ckbOrganizer"
        Me.ckbOrganizer.RightToLeft = CType(resources.GetObject("ckbOrganizer.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbOrganizer.Size = CType(resources.GetObject("ckbOrganizer.Size"), System.Drawing.Size)
        Me.ckbOrganizer.TabIndex = CType(resources.GetObject("ckbOrganizer.TabIndex"), Integer)
        Me.ckbOrganizer.Text = resources.GetString("ckbOrganizer.Text")
        Me.ckbOrganizer.TextAlign = CType(resources.GetObject("ckbOrganizer.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbOrganizer.Visible = CType(resources.GetObject("ckbOrganizer.Visible"), Boolean)
        '
        'ckbReqAttendees
        '
        Me.ckbReqAttendees.AccessibleDescription = CType(resources.GetObject("ckbReqAttendees.AccessibleDescription"), String)
        Me.ckbReqAttendees.AccessibleName = CType(resources.GetObject("ckbReqAttendees.AccessibleName"), String)
        Me.ckbReqAttendees.Anchor = CType(resources.GetObject("ckbReqAttendees.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbReqAttendees.Appearance = CType(resources.GetObject("ckbReqAttendees.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbReqAttendees.BackgroundImage = CType(resources.GetObject("ckbReqAttendees.BackgroundImage"), System.Drawing.Image)
        Me.ckbReqAttendees.CheckAlign = CType(resources.GetObject("ckbReqAttendees.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbReqAttendees.Checked = True
        Me.ckbReqAttendees.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbReqAttendees.Dock = CType(resources.GetObject("ckbReqAttendees.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbReqAttendees.Enabled = CType(resources.GetObject("ckbReqAttendees.Enabled"), Boolean)
        Me.ckbReqAttendees.FlatStyle = CType(resources.GetObject("ckbReqAttendees.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbReqAttendees.Font = CType(resources.GetObject("ckbReqAttendees.Font"), System.Drawing.Font)
        Me.ckbReqAttendees.Image = CType(resources.GetObject("ckbReqAttendees.Image"), System.Drawing.Image)
        Me.ckbReqAttendees.ImageAlign = CType(resources.GetObject("ckbReqAttendees.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbReqAttendees.ImageIndex = CType(resources.GetObject("ckbReqAttendees.ImageIndex"), Integer)
        Me.ckbReqAttendees.ImeMode = CType(resources.GetObject("ckbReqAttendees.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbReqAttendees.Location = CType(resources.GetObject("ckbReqAttendees.Location"), System.Drawing.Point)
        Me.ckbReqAttendees.Name = "ckbReqAttendees"
        Me.ckbReqAttendees.RightToLeft = CType(resources.GetObject("ckbReqAttendees.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbReqAttendees.Size = CType(resources.GetObject("ckbReqAttendees.Size"), System.Drawing.Size)
        Me.ckbReqAttendees.TabIndex = CType(resources.GetObject("ckbReqAttendees.TabIndex"), Integer)
        Me.ckbReqAttendees.Text = resources.GetString("ckbReqAttendees.Text")
        Me.ckbReqAttendees.TextAlign = CType(resources.GetObject("ckbReqAttendees.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbReqAttendees.Visible = CType(resources.GetObject("ckbReqAttendees.Visible"), Boolean)
        '
        'ckbOptAttendees
        '
        Me.ckbOptAttendees.AccessibleDescription = CType(resources.GetObject("ckbOptAttendees.AccessibleDescription"), String)
        Me.ckbOptAttendees.AccessibleName = CType(resources.GetObject("ckbOptAttendees.AccessibleName"), String)
        Me.ckbOptAttendees.Anchor = CType(resources.GetObject("ckbOptAttendees.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbOptAttendees.Appearance = CType(resources.GetObject("ckbOptAttendees.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbOptAttendees.BackgroundImage = CType(resources.GetObject("ckbOptAttendees.BackgroundImage"), System.Drawing.Image)
        Me.ckbOptAttendees.CheckAlign = CType(resources.GetObject("ckbOptAttendees.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbOptAttendees.Checked = True
        Me.ckbOptAttendees.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbOptAttendees.Dock = CType(resources.GetObject("ckbOptAttendees.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbOptAttendees.Enabled = CType(resources.GetObject("ckbOptAttendees.Enabled"), Boolean)
        Me.ckbOptAttendees.FlatStyle = CType(resources.GetObject("ckbOptAttendees.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbOptAttendees.Font = CType(resources.GetObject("ckbOptAttendees.Font"), System.Drawing.Font)
        Me.ckbOptAttendees.Image = CType(resources.GetObject("ckbOptAttendees.Image"), System.Drawing.Image)
        Me.ckbOptAttendees.ImageAlign = CType(resources.GetObject("ckbOptAttendees.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbOptAttendees.ImageIndex = CType(resources.GetObject("ckbOptAttendees.ImageIndex"), Integer)
        Me.ckbOptAttendees.ImeMode = CType(resources.GetObject("ckbOptAttendees.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbOptAttendees.Location = CType(resources.GetObject("ckbOptAttendees.Location"), System.Drawing.Point)
        Me.ckbOptAttendees.Name = "ckbOptAttendees"
        Me.ckbOptAttendees.RightToLeft = CType(resources.GetObject("ckbOptAttendees.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbOptAttendees.Size = CType(resources.GetObject("ckbOptAttendees.Size"), System.Drawing.Size)
        Me.ckbOptAttendees.TabIndex = CType(resources.GetObject("ckbOptAttendees.TabIndex"), Integer)
        Me.ckbOptAttendees.Text = resources.GetString("ckbOptAttendees.Text")
        Me.ckbOptAttendees.TextAlign = CType(resources.GetObject("ckbOptAttendees.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbOptAttendees.Visible = CType(resources.GetObject("ckbOptAttendees.Visible"), Boolean)
        '
        'ckbRecurring
        '
        Me.ckbRecurring.AccessibleDescription = CType(resources.GetObject("ckbRecurring.AccessibleDescription"), String)
        Me.ckbRecurring.AccessibleName = CType(resources.GetObject("ckbRecurring.AccessibleName"), String)
        Me.ckbRecurring.Anchor = CType(resources.GetObject("ckbRecurring.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbRecurring.Appearance = CType(resources.GetObject("ckbRecurring.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbRecurring.BackgroundImage = CType(resources.GetObject("ckbRecurring.BackgroundImage"), System.Drawing.Image)
        Me.ckbRecurring.CheckAlign = CType(resources.GetObject("ckbRecurring.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbRecurring.Checked = True
        Me.ckbRecurring.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbRecurring.Dock = CType(resources.GetObject("ckbRecurring.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbRecurring.Enabled = CType(resources.GetObject("ckbRecurring.Enabled"), Boolean)
        Me.ckbRecurring.FlatStyle = CType(resources.GetObject("ckbRecurring.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbRecurring.Font = CType(resources.GetObject("ckbRecurring.Font"), System.Drawing.Font)
        Me.ckbRecurring.Image = CType(resources.GetObject("ckbRecurring.Image"), System.Drawing.Image)
        Me.ckbRecurring.ImageAlign = CType(resources.GetObject("ckbRecurring.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbRecurring.ImageIndex = CType(resources.GetObject("ckbRecurring.ImageIndex"), Integer)
        Me.ckbRecurring.ImeMode = CType(resources.GetObject("ckbRecurring.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbRecurring.Location = CType(resources.GetObject("ckbRecurring.Location"), System.Drawing.Point)
        Me.ckbRecurring.Name = "ckbRecurring"
        Me.ckbRecurring.RightToLeft = CType(resources.GetObject("ckbRecurring.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbRecurring.Size = CType(resources.GetObject("ckbRecurring.Size"), System.Drawing.Size)
        Me.ckbRecurring.TabIndex = CType(resources.GetObject("ckbRecurring.TabIndex"), Integer)
        Me.ckbRecurring.Text = resources.GetString("ckbRecurring.Text")
        Me.ckbRecurring.TextAlign = CType(resources.GetObject("ckbRecurring.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbRecurring.Visible = CType(resources.GetObject("ckbRecurring.Visible"), Boolean)
        '
        'ckbBusyStatus
        '
        Me.ckbBusyStatus.AccessibleDescription = CType(resources.GetObject("ckbBusyStatus.AccessibleDescription"), String)
        Me.ckbBusyStatus.AccessibleName = CType(resources.GetObject("ckbBusyStatus.AccessibleName"), String)
        Me.ckbBusyStatus.Anchor = CType(resources.GetObject("ckbBusyStatus.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbBusyStatus.Appearance = CType(resources.GetObject("ckbBusyStatus.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbBusyStatus.BackgroundImage = CType(resources.GetObject("ckbBusyStatus.BackgroundImage"), System.Drawing.Image)
        Me.ckbBusyStatus.CheckAlign = CType(resources.GetObject("ckbBusyStatus.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusyStatus.Checked = True
        Me.ckbBusyStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbBusyStatus.Dock = CType(resources.GetObject("ckbBusyStatus.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbBusyStatus.Enabled = CType(resources.GetObject("ckbBusyStatus.Enabled"), Boolean)
        Me.ckbBusyStatus.FlatStyle = CType(resources.GetObject("ckbBusyStatus.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbBusyStatus.Font = CType(resources.GetObject("ckbBusyStatus.Font"), System.Drawing.Font)
        Me.ckbBusyStatus.Image = CType(resources.GetObject("ckbBusyStatus.Image"), System.Drawing.Image)
        Me.ckbBusyStatus.ImageAlign = CType(resources.GetObject("ckbBusyStatus.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusyStatus.ImageIndex = CType(resources.GetObject("ckbBusyStatus.ImageIndex"), Integer)
        Me.ckbBusyStatus.ImeMode = CType(resources.GetObject("ckbBusyStatus.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbBusyStatus.Location = CType(resources.GetObject("ckbBusyStatus.Location"), System.Drawing.Point)
        Me.ckbBusyStatus.Name = "ckbBusyStatus"
        Me.ckbBusyStatus.RightToLeft = CType(resources.GetObject("ckbBusyStatus.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbBusyStatus.Size = CType(resources.GetObject("ckbBusyStatus.Size"), System.Drawing.Size)
        Me.ckbBusyStatus.TabIndex = CType(resources.GetObject("ckbBusyStatus.TabIndex"), Integer)
        Me.ckbBusyStatus.Text = resources.GetString("ckbBusyStatus.Text")
        Me.ckbBusyStatus.TextAlign = CType(resources.GetObject("ckbBusyStatus.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusyStatus.Visible = CType(resources.GetObject("ckbBusyStatus.Visible"), Boolean)
        '
        'ckbBody
        '
        Me.ckbBody.AccessibleDescription = CType(resources.GetObject("ckbBody.AccessibleDescription"), String)
        Me.ckbBody.AccessibleName = CType(resources.GetObject("ckbBody.AccessibleName"), String)
        Me.ckbBody.Anchor = CType(resources.GetObject("ckbBody.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbBody.Appearance = CType(resources.GetObject("ckbBody.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbBody.BackgroundImage = CType(resources.GetObject("ckbBody.BackgroundImage"), System.Drawing.Image)
        Me.ckbBody.CheckAlign = CType(resources.GetObject("ckbBody.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbBody.Checked = True
        Me.ckbBody.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbBody.Dock = CType(resources.GetObject("ckbBody.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbBody.Enabled = CType(resources.GetObject("ckbBody.Enabled"), Boolean)
        Me.ckbBody.FlatStyle = CType(resources.GetObject("ckbBody.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbBody.Font = CType(resources.GetObject("ckbBody.Font"), System.Drawing.Font)
        Me.ckbBody.Image = CType(resources.GetObject("ckbBody.Image"), System.Drawing.Image)
        Me.ckbBody.ImageAlign = CType(resources.GetObject("ckbBody.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbBody.ImageIndex = CType(resources.GetObject("ckbBody.ImageIndex"), Integer)
        Me.ckbBody.ImeMode = CType(resources.GetObject("ckbBody.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbBody.Location = CType(resources.GetObject("ckbBody.Location"), System.Drawing.Point)
        Me.ckbBody.Name = "ckbBody"
        Me.ckbBody.RightToLeft = CType(resources.GetObject("ckbBody.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbBody.Size = CType(resources.GetObject("ckbBody.Size"), System.Drawing.Size)
        Me.ckbBody.TabIndex = CType(resources.GetObject("ckbBody.TabIndex"), Integer)
        Me.ckbBody.Text = resources.GetString("ckbBody.Text")
        Me.ckbBody.TextAlign = CType(resources.GetObject("ckbBody.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbBody.Visible = CType(resources.GetObject("ckbBody.Visible"), Boolean)
        '
        'gbCalData
        '
        Me.gbCalData.AccessibleDescription = CType(resources.GetObject("gbCalData.AccessibleDescription"), String)
        Me.gbCalData.AccessibleName = CType(resources.GetObject("gbCalData.AccessibleName"), String)
        Me.gbCalData.Anchor = CType(resources.GetObject("gbCalData.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gbCalData.BackgroundImage = CType(resources.GetObject("gbCalData.BackgroundImage"), System.Drawing.Image)
        Me.gbCalData.Dock = CType(resources.GetObject("gbCalData.Dock"), System.Windows.Forms.DockStyle)
        Me.gbCalData.Enabled = CType(resources.GetObject("gbCalData.Enabled"), Boolean)
        Me.gbCalData.Font = CType(resources.GetObject("gbCalData.Font"), System.Drawing.Font)
        Me.gbCalData.ImeMode = CType(resources.GetObject("gbCalData.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gbCalData.Location = CType(resources.GetObject("gbCalData.Location"), System.Drawing.Point)
        Me.gbCalData.Name = "gbCalData"
        Me.gbCalData.RightToLeft = CType(resources.GetObject("gbCalData.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.gbCalData.Size = CType(resources.GetObject("gbCalData.Size"), System.Drawing.Size)
        Me.gbCalData.TabIndex = CType(resources.GetObject("gbCalData.TabIndex"), Integer)
        Me.gbCalData.TabStop = False
        Me.gbCalData.Text = resources.GetString("gbCalData.Text")
        Me.gbCalData.Visible = CType(resources.GetObject("gbCalData.Visible"), Boolean)
        '
        'btnCancel
        '
        Me.btnCancel.AccessibleDescription = CType(resources.GetObject("btnCancel.AccessibleDescription"), String)
        Me.btnCancel.AccessibleName = CType(resources.GetObject("btnCancel.AccessibleName"), String)
        Me.btnCancel.Anchor = CType(resources.GetObject("btnCancel.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.BackgroundImage = CType(resources.GetObject("btnCancel.BackgroundImage"), System.Drawing.Image)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = CType(resources.GetObject("btnCancel.Dock"), System.Windows.Forms.DockStyle)
        Me.btnCancel.Enabled = CType(resources.GetObject("btnCancel.Enabled"), Boolean)
        Me.btnCancel.FlatStyle = CType(resources.GetObject("btnCancel.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnCancel.Font = CType(resources.GetObject("btnCancel.Font"), System.Drawing.Font)
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = CType(resources.GetObject("btnCancel.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnCancel.ImageIndex = CType(resources.GetObject("btnCancel.ImageIndex"), Integer)
        Me.btnCancel.ImeMode = CType(resources.GetObject("btnCancel.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnCancel.Location = CType(resources.GetObject("btnCancel.Location"), System.Drawing.Point)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = CType(resources.GetObject("btnCancel.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnCancel.Size = CType(resources.GetObject("btnCancel.Size"), System.Drawing.Size)
        Me.btnCancel.TabIndex = CType(resources.GetObject("btnCancel.TabIndex"), Integer)
        Me.btnCancel.Text = resources.GetString("btnCancel.Text")
        Me.btnCancel.TextAlign = CType(resources.GetObject("btnCancel.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnCancel.Visible = CType(resources.GetObject("btnCancel.Visible"), Boolean)
        '
        'btnOK
        '
        Me.btnOK.AccessibleDescription = CType(resources.GetObject("btnOK.AccessibleDescription"), String)
        Me.btnOK.AccessibleName = CType(resources.GetObject("btnOK.AccessibleName"), String)
        Me.btnOK.Anchor = CType(resources.GetObject("btnOK.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnOK.BackgroundImage = CType(resources.GetObject("btnOK.BackgroundImage"), System.Drawing.Image)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Dock = CType(resources.GetObject("btnOK.Dock"), System.Windows.Forms.DockStyle)
        Me.btnOK.Enabled = CType(resources.GetObject("btnOK.Enabled"), Boolean)
        Me.btnOK.FlatStyle = CType(resources.GetObject("btnOK.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnOK.Font = CType(resources.GetObject("btnOK.Font"), System.Drawing.Font)
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.ImageAlign = CType(resources.GetObject("btnOK.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnOK.ImageIndex = CType(resources.GetObject("btnOK.ImageIndex"), Integer)
        Me.btnOK.ImeMode = CType(resources.GetObject("btnOK.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnOK.Location = CType(resources.GetObject("btnOK.Location"), System.Drawing.Point)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.RightToLeft = CType(resources.GetObject("btnOK.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnOK.Size = CType(resources.GetObject("btnOK.Size"), System.Drawing.Size)
        Me.btnOK.TabIndex = CType(resources.GetObject("btnOK.TabIndex"), Integer)
        Me.btnOK.Text = resources.GetString("btnOK.Text")
        Me.btnOK.TextAlign = CType(resources.GetObject("btnOK.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnOK.Visible = CType(resources.GetObject("btnOK.Visible"), Boolean)
        '
        'lblHeader
        '
        Me.lblHeader.AccessibleDescription = CType(resources.GetObject("lblHeader.AccessibleDescription"), String)
        Me.lblHeader.AccessibleName = CType(resources.GetObject("lblHeader.AccessibleName"), String)
        Me.lblHeader.Anchor = CType(resources.GetObject("lblHeader.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblHeader.AutoSize = CType(resources.GetObject("lblHeader.AutoSize"), Boolean)
        Me.lblHeader.Dock = CType(resources.GetObject("lblHeader.Dock"), System.Windows.Forms.DockStyle)
        Me.lblHeader.Enabled = CType(resources.GetObject("lblHeader.Enabled"), Boolean)
        Me.lblHeader.Font = CType(resources.GetObject("lblHeader.Font"), System.Drawing.Font)
        Me.lblHeader.Image = CType(resources.GetObject("lblHeader.Image"), System.Drawing.Image)
        Me.lblHeader.ImageAlign = CType(resources.GetObject("lblHeader.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblHeader.ImageIndex = CType(resources.GetObject("lblHeader.ImageIndex"), Integer)
        Me.lblHeader.ImeMode = CType(resources.GetObject("lblHeader.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblHeader.Location = CType(resources.GetObject("lblHeader.Location"), System.Drawing.Point)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.RightToLeft = CType(resources.GetObject("lblHeader.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblHeader.Size = CType(resources.GetObject("lblHeader.Size"), System.Drawing.Size)
        Me.lblHeader.TabIndex = CType(resources.GetObject("lblHeader.TabIndex"), Integer)
        Me.lblHeader.Text = resources.GetString("lblHeader.Text")
        Me.lblHeader.TextAlign = CType(resources.GetObject("lblHeader.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblHeader.Visible = CType(resources.GetObject("lblHeader.Visible"), Boolean)
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = CType(resources.GetObject("PictureBox1.AccessibleDescription"), String)
        Me.PictureBox1.AccessibleName = CType(resources.GetObject("PictureBox1.AccessibleName"), String)
        Me.PictureBox1.Anchor = CType(resources.GetObject("PictureBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Dock = CType(resources.GetObject("PictureBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox1.Enabled = CType(resources.GetObject("PictureBox1.Enabled"), Boolean)
        Me.PictureBox1.Font = CType(resources.GetObject("PictureBox1.Font"), System.Drawing.Font)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
        Me.PictureBox1.ImeMode = CType(resources.GetObject("PictureBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox1.Location = CType(resources.GetObject("PictureBox1.Location"), System.Drawing.Point)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = CType(resources.GetObject("PictureBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox1.Size = CType(resources.GetObject("PictureBox1.Size"), System.Drawing.Size)
        Me.PictureBox1.SizeMode = CType(resources.GetObject("PictureBox1.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox1.TabIndex = CType(resources.GetObject("PictureBox1.TabIndex"), Integer)
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Text = resources.GetString("PictureBox1.Text")
        Me.PictureBox1.Visible = CType(resources.GetObject("PictureBox1.Visible"), Boolean)
        '
        'QLSelCalData
        '
        Me.AcceptButton = Me.btnOK
        Me.AccessibleDescription = CType(resources.GetObject("$this.AccessibleDescription"), String)
        Me.AccessibleName = CType(resources.GetObject("$this.AccessibleName"), String)
        Me.Anchor = CType(resources.GetObject("$this.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1, Me.lblHeader, Me.btnCancel, Me.btnOK, Me.ckbBody, Me.ckbBusyStatus, Me.ckbRecurring, Me.ckbOptAttendees, Me.ckbReqAttendees, Me.ckbOrganizer, Me.ckbEndTime, Me.ckbLocation, Me.ckbSubject, Me.ckbStartTime, Me.gbCalData})
        Me.Dock = CType(resources.GetObject("$this.Dock"), System.Windows.Forms.DockStyle)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "QLSelCalData"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.Visible = CType(resources.GetObject("$this.Visible"), Boolean)
        Me.ResumeLayout(False)

    End Sub

End Class
