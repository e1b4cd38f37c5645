Partial Class QLSelFolders
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents lblTreeViewHeader As System.Windows.Forms.Label
    Friend WithEvents ttSelFolders As System.Windows.Forms.ToolTip
    Friend WithEvents picTskIcon As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents picConIcon As System.Windows.Forms.PictureBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents picCalIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents tvFolderList As System.Windows.Forms.TreeView
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(QLSelFolders))
        Me.picCalIcon = New System.Windows.Forms.PictureBox
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblHeader = New System.Windows.Forms.Label
        Me.tvFolderList = New System.Windows.Forms.TreeView
        Me.picConIcon = New System.Windows.Forms.PictureBox
        Me.picTskIcon = New System.Windows.Forms.PictureBox
        Me.lblTreeViewHeader = New System.Windows.Forms.Label
        Me.ttSelFolders = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'picCalIcon
        '
        Me.picCalIcon.AccessibleDescription = CType(resources.GetObject("picCalIcon.AccessibleDescription"), String)
        Me.picCalIcon.AccessibleName = CType(resources.GetObject("picCalIcon.AccessibleName"), String)
        Me.picCalIcon.Anchor = CType(resources.GetObject("picCalIcon.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.picCalIcon.BackgroundImage = CType(resources.GetObject("picCalIcon.BackgroundImage"), System.Drawing.Image)
        Me.picCalIcon.Dock = CType(resources.GetObject("picCalIcon.Dock"), System.Windows.Forms.DockStyle)
        Me.picCalIcon.Enabled = CType(resources.GetObject("picCalIcon.Enabled"), Boolean)
        Me.picCalIcon.Font = CType(resources.GetObject("picCalIcon.Font"), System.Drawing.Font)
        Me.picCalIcon.Image = CType(resources.GetObject("picCalIcon.Image"), System.Drawing.Bitmap)
        Me.picCalIcon.ImeMode = CType(resources.GetObject("picCalIcon.ImeMode"), System.Windows.Forms.ImeMode)
        Me.picCalIcon.Location = CType(resources.GetObject("picCalIcon.Location"), System.Drawing.Point)
        Me.picCalIcon.Name = "picCalIcon"
        Me.picCalIcon.RightToLeft = CType(resources.GetObject("picCalIcon.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.picCalIcon.Size = CType(resources.GetObject("picCalIcon.Size"), System.Drawing.Size)
        Me.picCalIcon.SizeMode = CType(resources.GetObject("picCalIcon.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.picCalIcon.TabIndex = CType(resources.GetObject("picCalIcon.TabIndex"), Integer)
        Me.picCalIcon.TabStop = False
        Me.picCalIcon.Text = resources.GetString("picCalIcon.Text")
        Me.ttSelFolders.SetToolTip(Me.picCalIcon, resources.GetString("picCalIcon.ToolTip"))
        Me.picCalIcon.Visible = CType(resources.GetObject("picCalIcon.Visible"), Boolean)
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
        Me.ttSelFolders.SetToolTip(Me.btnCancel, resources.GetString("btnCancel.ToolTip"))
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
        Me.ttSelFolders.SetToolTip(Me.btnOK, resources.GetString("btnOK.ToolTip"))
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
        Me.ttSelFolders.SetToolTip(Me.lblHeader, resources.GetString("lblHeader.ToolTip"))
        Me.lblHeader.Visible = CType(resources.GetObject("lblHeader.Visible"), Boolean)
        '
        'tvFolderList
        '
        Me.tvFolderList.AccessibleDescription = CType(resources.GetObject("tvFolderList.AccessibleDescription"), String)
        Me.tvFolderList.AccessibleName = CType(resources.GetObject("tvFolderList.AccessibleName"), String)
        Me.tvFolderList.Anchor = CType(resources.GetObject("tvFolderList.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.tvFolderList.BackgroundImage = CType(resources.GetObject("tvFolderList.BackgroundImage"), System.Drawing.Image)
        Me.tvFolderList.CheckBoxes = True
        Me.tvFolderList.Dock = CType(resources.GetObject("tvFolderList.Dock"), System.Windows.Forms.DockStyle)
        Me.tvFolderList.Enabled = CType(resources.GetObject("tvFolderList.Enabled"), Boolean)
        Me.tvFolderList.Font = CType(resources.GetObject("tvFolderList.Font"), System.Drawing.Font)
        Me.tvFolderList.ImageIndex = CType(resources.GetObject("tvFolderList.ImageIndex"), Integer)
        Me.tvFolderList.ImeMode = CType(resources.GetObject("tvFolderList.ImeMode"), System.Windows.Forms.ImeMode)
        Me.tvFolderList.Indent = CType(resources.GetObject("tvFolderList.Indent"), Integer)
        Me.tvFolderList.ItemHeight = CType(resources.GetObject("tvFolderList.ItemHeight"), Integer)
        Me.tvFolderList.Location = CType(resources.GetObject("tvFolderList.Location"), System.Drawing.Point)
        Me.tvFolderList.Name = "tvFolderList"
        Me.tvFolderList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("tvFolderList.Nodes.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvFolderList.Nodes.Nodes1"), System.Windows.Forms.TreeNode), CType(resources.GetObject("tvFolderList.Nodes.Nodes2"), System.Windows.Forms.TreeNode)})
        Me.tvFolderList.RightToLeft = CType(resources.GetObject("tvFolderList.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.tvFolderList.SelectedImageIndex = CType(resources.GetObject("tvFolderList.SelectedImageIndex"), Integer)
        Me.tvFolderList.Size = CType(resources.GetObject("tvFolderList.Size"), System.Drawing.Size)
        Me.tvFolderList.Sorted = True
        Me.tvFolderList.TabIndex = CType(resources.GetObject("tvFolderList.TabIndex"), Integer)
        Me.tvFolderList.Text = resources.GetString("tvFolderList.Text")
        Me.ttSelFolders.SetToolTip(Me.tvFolderList, resources.GetString("tvFolderList.ToolTip"))
        Me.tvFolderList.Visible = CType(resources.GetObject("tvFolderList.Visible"), Boolean)
        '
        'picConIcon
        '
        Me.picConIcon.AccessibleDescription = CType(resources.GetObject("picConIcon.AccessibleDescription"), String)
        Me.picConIcon.AccessibleName = CType(resources.GetObject("picConIcon.AccessibleName"), String)
        Me.picConIcon.Anchor = CType(resources.GetObject("picConIcon.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.picConIcon.BackgroundImage = CType(resources.GetObject("picConIcon.BackgroundImage"), System.Drawing.Image)
        Me.picConIcon.Dock = CType(resources.GetObject("picConIcon.Dock"), System.Windows.Forms.DockStyle)
        Me.picConIcon.Enabled = CType(resources.GetObject("picConIcon.Enabled"), Boolean)
        Me.picConIcon.Font = CType(resources.GetObject("picConIcon.Font"), System.Drawing.Font)
        Me.picConIcon.Image = CType(resources.GetObject("picConIcon.Image"), System.Drawing.Bitmap)
        Me.picConIcon.ImeMode = CType(resources.GetObject("picConIcon.ImeMode"), System.Windows.Forms.ImeMode)
        Me.picConIcon.Location = CType(resources.GetObject("picConIcon.Location"), System.Drawing.Point)
        Me.picConIcon.Name = "picConIcon"
        Me.picConIcon.RightToLeft = CType(resources.GetObject("picConIcon.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.picConIcon.Size = CType(resources.GetObject("picConIcon.Size"), System.Drawing.Size)
        Me.picConIcon.SizeMode = CType(resources.GetObject("picConIcon.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.picConIcon.TabIndex = CType(resources.GetObject("picConIcon.TabIndex"), Integer)
        Me.picConIcon.TabStop = False
        Me.picConIcon.Text = resources.GetString("picConIcon.Text")
        Me.ttSelFolders.SetToolTip(Me.picConIcon, resources.GetString("picConIcon.ToolTip"))
        Me.picConIcon.Visible = CType(resources.GetObject("picConIcon.Visible"), Boolean)
        '
        'picTskIcon
        '
        Me.picTskIcon.AccessibleDescription = CType(resources.GetObject("picTskIcon.AccessibleDescription"), String)
        Me.picTskIcon.AccessibleName = CType(resources.GetObject("picTskIcon.AccessibleName"), String)
        Me.picTskIcon.Anchor = CType(resources.GetObject("picTskIcon.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.picTskIcon.BackgroundImage = CType(resources.GetObject("picTskIcon.BackgroundImage"), System.Drawing.Image)
        Me.picTskIcon.Dock = CType(resources.GetObject("picTskIcon.Dock"), System.Windows.Forms.DockStyle)
        Me.picTskIcon.Enabled = CType(resources.GetObject("picTskIcon.Enabled"), Boolean)
        Me.picTskIcon.Font = CType(resources.GetObject("picTskIcon.Font"), System.Drawing.Font)
        Me.picTskIcon.Image = CType(resources.GetObject("picTskIcon.Image"), System.Drawing.Bitmap)
        Me.picTskIcon.ImeMode = CType(resources.GetObject("picTskIcon.ImeMode"), System.Windows.Forms.ImeMode)
        Me.picTskIcon.Location = CType(resources.GetObject("picTskIcon.Location"), System.Drawing.Point)
        Me.picTskIcon.Name = "picTskIcon"
        Me.picTskIcon.RightToLeft = CType(resources.GetObject("picTskIcon.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.picTskIcon.Size = CType(resources.GetObject("picTskIcon.Size"), System.Drawing.Size)
        Me.picTskIcon.SizeMode = CType(resources.GetObject("picTskIcon.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.picTskIcon.TabIndex = CType(resources.GetObject("picTskIcon.TabIndex"), Integer)
        Me.picTskIcon.TabStop = False
        Me.picTskIcon.Text = resources.GetString("picTskIcon.Text")
        Me.ttSelFolders.SetToolTip(Me.picTskIcon, resources.GetString("picTskIcon.ToolTip"))
        Me.picTskIcon.Visible = CType(resources.GetObject("picTskIcon.Visible"), Boolean)
        '
        'lblTreeViewHeader
        '
        Me.lblTreeViewHeader.AccessibleDescription = CType(resources.GetObject("lblTreeViewHeader.AccessibleDescription"), String)
        Me.lblTreeViewHeader.AccessibleName = CType(resources.GetObject("lblTreeViewHeader.AccessibleName"), String)
        Me.lblTreeViewHeader.Anchor = CType(resources.GetObject("lblTreeViewHeader.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblTreeViewHeader.AutoSize = CType(resources.GetObject("lblTreeViewHeader.AutoSize"), Boolean)
        Me.lblTreeViewHeader.Dock = CType(resources.GetObject("lblTreeViewHeader.Dock"), System.Windows.Forms.DockStyle)
        Me.lblTreeViewHeader.Enabled = CType(resources.GetObject("lblTreeViewHeader.Enabled"), Boolean)
        Me.lblTreeViewHeader.Font = CType(resources.GetObject("lblTreeViewHeader.Font"), System.Drawing.Font)
        Me.lblTreeViewHeader.Image = CType(resources.GetObject("lblTreeViewHeader.Image"), System.Drawing.Image)
        Me.lblTreeViewHeader.ImageAlign = CType(resources.GetObject("lblTreeViewHeader.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblTreeViewHeader.ImageIndex = CType(resources.GetObject("lblTreeViewHeader.ImageIndex"), Integer)
        Me.lblTreeViewHeader.ImeMode = CType(resources.GetObject("lblTreeViewHeader.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblTreeViewHeader.Location = CType(resources.GetObject("lblTreeViewHeader.Location"), System.Drawing.Point)
        Me.lblTreeViewHeader.Name = "lblTreeViewHeader"
        Me.lblTreeViewHeader.RightToLeft = CType(resources.GetObject("lblTreeViewHeader.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblTreeViewHeader.Size = CType(resources.GetObject("lblTreeViewHeader.Size"), System.Drawing.Size)
        Me.lblTreeViewHeader.TabIndex = CType(resources.GetObject("lblTreeViewHeader.TabIndex"), Integer)
        Me.lblTreeViewHeader.Text = resources.GetString("lblTreeViewHeader.Text")
        Me.lblTreeViewHeader.TextAlign = CType(resources.GetObject("lblTreeViewHeader.TextAlign"), System.Drawing.ContentAlignment)
        Me.ttSelFolders.SetToolTip(Me.lblTreeViewHeader, resources.GetString("lblTreeViewHeader.ToolTip"))
        Me.lblTreeViewHeader.Visible = CType(resources.GetObject("lblTreeViewHeader.Visible"), Boolean)
        '
        'QLSelFolders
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
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTreeViewHeader, Me.picTskIcon, Me.picConIcon, Me.picCalIcon, Me.btnCancel, Me.btnOK, Me.lblHeader, Me.tvFolderList})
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
        Me.Name = "QLSelFolders"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ttSelFolders.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Visible = CType(resources.GetObject("$this.Visible"), Boolean)
        Me.ResumeLayout(False)

    End Sub

End Class
