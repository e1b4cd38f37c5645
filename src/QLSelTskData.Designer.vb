Partial Class QLSelTskData
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(QLSelTskData))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblHeader = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.ckbBody = New System.Windows.Forms.CheckBox
        Me.ckbPriority = New System.Windows.Forms.CheckBox
        Me.ckbDueDate = New System.Windows.Forms.CheckBox
        Me.ckbSubject = New System.Windows.Forms.CheckBox
        Me.gbTskData = New System.Windows.Forms.GroupBox
        Me.ckbStatus = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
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
        'ckbPriority
        '
        Me.ckbPriority.AccessibleDescription = CType(resources.GetObject("ckbPriority.AccessibleDescription"), String)
        Me.ckbPriority.AccessibleName = CType(resources.GetObject("ckbPriority.AccessibleName"), String)
        Me.ckbPriority.Anchor = CType(resources.GetObject("ckbPriority.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbPriority.Appearance = CType(resources.GetObject("ckbPriority.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbPriority.BackgroundImage = CType(resources.GetObject("ckbPriority.BackgroundImage"), System.Drawing.Image)
        Me.ckbPriority.CheckAlign = CType(resources.GetObject("ckbPriority.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbPriority.Checked = True
        Me.ckbPriority.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbPriority.Dock = CType(resources.GetObject("ckbPriority.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbPriority.Enabled = CType(resources.GetObject("ckbPriority.Enabled"), Boolean)
        Me.ckbPriority.FlatStyle = CType(resources.GetObject("ckbPriority.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbPriority.Font = CType(resources.GetObject("ckbPriority.Font"), System.Drawing.Font)
        Me.ckbPriority.Image = CType(resources.GetObject("ckbPriority.Image"), System.Drawing.Image)
        Me.ckbPriority.ImageAlign = CType(resources.GetObject("ckbPriority.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbPriority.ImageIndex = CType(resources.GetObject("ckbPriority.ImageIndex"), Integer)
        Me.ckbPriority.ImeMode = CType(resources.GetObject("ckbPriority.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbPriority.Location = CType(resources.GetObject("ckbPriority.Location"), System.Drawing.Point)
        Me.ckbPriority.Name = "ckbPriority"
        Me.ckbPriority.RightToLeft = CType(resources.GetObject("ckbPriority.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbPriority.Size = CType(resources.GetObject("ckbPriority.Size"), System.Drawing.Size)
        Me.ckbPriority.TabIndex = CType(resources.GetObject("ckbPriority.TabIndex"), Integer)
        Me.ckbPriority.Text = resources.GetString("ckbPriority.Text")
        Me.ckbPriority.TextAlign = CType(resources.GetObject("ckbPriority.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbPriority.Visible = CType(resources.GetObject("ckbPriority.Visible"), Boolean)
        '
        'ckbDueDate
        '
        Me.ckbDueDate.AccessibleDescription = CType(resources.GetObject("ckbDueDate.AccessibleDescription"), String)
        Me.ckbDueDate.AccessibleName = CType(resources.GetObject("ckbDueDate.AccessibleName"), String)
        Me.ckbDueDate.Anchor = CType(resources.GetObject("ckbDueDate.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbDueDate.Appearance = CType(resources.GetObject("ckbDueDate.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbDueDate.BackgroundImage = CType(resources.GetObject("ckbDueDate.BackgroundImage"), System.Drawing.Image)
        Me.ckbDueDate.CheckAlign = CType(resources.GetObject("ckbDueDate.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbDueDate.Checked = True
        Me.ckbDueDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbDueDate.Dock = CType(resources.GetObject("ckbDueDate.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbDueDate.Enabled = CType(resources.GetObject("ckbDueDate.Enabled"), Boolean)
        Me.ckbDueDate.FlatStyle = CType(resources.GetObject("ckbDueDate.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbDueDate.Font = CType(resources.GetObject("ckbDueDate.Font"), System.Drawing.Font)
        Me.ckbDueDate.Image = CType(resources.GetObject("ckbDueDate.Image"), System.Drawing.Image)
        Me.ckbDueDate.ImageAlign = CType(resources.GetObject("ckbDueDate.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbDueDate.ImageIndex = CType(resources.GetObject("ckbDueDate.ImageIndex"), Integer)
        Me.ckbDueDate.ImeMode = CType(resources.GetObject("ckbDueDate.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbDueDate.Location = CType(resources.GetObject("ckbDueDate.Location"), System.Drawing.Point)
        Me.ckbDueDate.Name = "ckbDueDate"
        Me.ckbDueDate.RightToLeft = CType(resources.GetObject("ckbDueDate.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbDueDate.Size = CType(resources.GetObject("ckbDueDate.Size"), System.Drawing.Size)
        Me.ckbDueDate.TabIndex = CType(resources.GetObject("ckbDueDate.TabIndex"), Integer)
        Me.ckbDueDate.Text = resources.GetString("ckbDueDate.Text")
        Me.ckbDueDate.TextAlign = CType(resources.GetObject("ckbDueDate.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbDueDate.Visible = CType(resources.GetObject("ckbDueDate.Visible"), Boolean)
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
        'gbTskData
        '
        Me.gbTskData.AccessibleDescription = CType(resources.GetObject("gbTskData.AccessibleDescription"), String)
        Me.gbTskData.AccessibleName = CType(resources.GetObject("gbTskData.AccessibleName"), String)
        Me.gbTskData.Anchor = CType(resources.GetObject("gbTskData.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gbTskData.BackgroundImage = CType(resources.GetObject("gbTskData.BackgroundImage"), System.Drawing.Image)
        Me.gbTskData.Dock = CType(resources.GetObject("gbTskData.Dock"), System.Windows.Forms.DockStyle)
        Me.gbTskData.Enabled = CType(resources.GetObject("gbTskData.Enabled"), Boolean)
        Me.gbTskData.Font = CType(resources.GetObject("gbTskData.Font"), System.Drawing.Font)
        Me.gbTskData.ImeMode = CType(resources.GetObject("gbTskData.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gbTskData.Location = CType(resources.GetObject("gbTskData.Location"), System.Drawing.Point)
        Me.gbTskData.Name = "gbTskData"
        Me.gbTskData.RightToLeft = CType(resources.GetObject("gbTskData.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.gbTskData.Size = CType(resources.GetObject("gbTskData.Size"), System.Drawing.Size)
        Me.gbTskData.TabIndex = CType(resources.GetObject("gbTskData.TabIndex"), Integer)
        Me.gbTskData.TabStop = False
        Me.gbTskData.Text = resources.GetString("gbTskData.Text")
        Me.gbTskData.Visible = CType(resources.GetObject("gbTskData.Visible"), Boolean)
        '
        'ckbStatus
        '
        Me.ckbStatus.AccessibleDescription = CType(resources.GetObject("ckbStatus.AccessibleDescription"), String)
        Me.ckbStatus.AccessibleName = CType(resources.GetObject("ckbStatus.AccessibleName"), String)
        Me.ckbStatus.Anchor = CType(resources.GetObject("ckbStatus.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbStatus.Appearance = CType(resources.GetObject("ckbStatus.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbStatus.BackgroundImage = CType(resources.GetObject("ckbStatus.BackgroundImage"), System.Drawing.Image)
        Me.ckbStatus.CheckAlign = CType(resources.GetObject("ckbStatus.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbStatus.Checked = True
        Me.ckbStatus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbStatus.Dock = CType(resources.GetObject("ckbStatus.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbStatus.Enabled = CType(resources.GetObject("ckbStatus.Enabled"), Boolean)
        Me.ckbStatus.FlatStyle = CType(resources.GetObject("ckbStatus.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbStatus.Font = CType(resources.GetObject("ckbStatus.Font"), System.Drawing.Font)
        Me.ckbStatus.Image = CType(resources.GetObject("ckbStatus.Image"), System.Drawing.Image)
        Me.ckbStatus.ImageAlign = CType(resources.GetObject("ckbStatus.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbStatus.ImageIndex = CType(resources.GetObject("ckbStatus.ImageIndex"), Integer)
        Me.ckbStatus.ImeMode = CType(resources.GetObject("ckbStatus.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbStatus.Location = CType(resources.GetObject("ckbStatus.Location"), System.Drawing.Point)
        Me.ckbStatus.Name = "ckbStatus"
        Me.ckbStatus.RightToLeft = CType(resources.GetObject("ckbStatus.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbStatus.Size = CType(resources.GetObject("ckbStatus.Size"), System.Drawing.Size)
        Me.ckbStatus.TabIndex = CType(resources.GetObject("ckbStatus.TabIndex"), Integer)
        Me.ckbStatus.Text = resources.GetString("ckbStatus.Text")
        Me.ckbStatus.TextAlign = CType(resources.GetObject("ckbStatus.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbStatus.Visible = CType(resources.GetObject("ckbStatus.Visible"), Boolean)
        '
        'QLSelTskData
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
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ckbStatus, Me.PictureBox1, Me.lblHeader, Me.btnCancel, Me.btnOK, Me.ckbBody, Me.ckbPriority, Me.ckbDueDate, Me.ckbSubject, Me.gbTskData})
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
        Me.Name = "QLSelTskData"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.Visible = CType(resources.GetObject("$this.Visible"), Boolean)
        Me.ResumeLayout(False)

    End Sub
#End Region
	Friend WithEvents lblHeader As System.Windows.Forms.Label
	Friend WithEvents ckbPriority As System.Windows.Forms.CheckBox
	Friend WithEvents ckbDueDate As System.Windows.Forms.CheckBox
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents gbTskData As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ckbStatus As System.Windows.Forms.CheckBox
    Friend WithEvents ckbSubject As System.Windows.Forms.CheckBox
    Friend WithEvents ckbBody As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
