<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QLAdvanced
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(QLAdvanced))
        Me.lblHeader = New System.Windows.Forms.Label
        Me.picCollection = New System.Windows.Forms.PictureBox
        Me.rbContinuous = New System.Windows.Forms.RadioButton
        Me.rbStartup = New System.Windows.Forms.RadioButton
        Me.rbManual = New System.Windows.Forms.RadioButton
        Me.lblContinuous = New System.Windows.Forms.Label
        Me.lblStartup = New System.Windows.Forms.Label
        Me.lblManual = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnInitCF = New System.Windows.Forms.Button
        Me.btnViewLogFile = New System.Windows.Forms.Button
        Me.ttQLAdvanced = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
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
        Me.ttQLAdvanced.SetToolTip(Me.lblHeader, resources.GetString("lblHeader.ToolTip"))
        Me.lblHeader.Visible = CType(resources.GetObject("lblHeader.Visible"), Boolean)
        '
        'picCollection
        '
        Me.picCollection.AccessibleDescription = CType(resources.GetObject("picCollection.AccessibleDescription"), String)
        Me.picCollection.AccessibleName = CType(resources.GetObject("picCollection.AccessibleName"), String)
        Me.picCollection.Anchor = CType(resources.GetObject("picCollection.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.picCollection.BackgroundImage = CType(resources.GetObject("picCollection.BackgroundImage"), System.Drawing.Image)
        Me.picCollection.Dock = CType(resources.GetObject("picCollection.Dock"), System.Windows.Forms.DockStyle)
        Me.picCollection.Enabled = CType(resources.GetObject("picCollection.Enabled"), Boolean)
        Me.picCollection.Font = CType(resources.GetObject("picCollection.Font"), System.Drawing.Font)
        Me.picCollection.Image = CType(resources.GetObject("picCollection.Image"), System.Drawing.Bitmap)
        Me.picCollection.ImeMode = CType(resources.GetObject("picCollection.ImeMode"), System.Windows.Forms.ImeMode)
        Me.picCollection.Location = CType(resources.GetObject("picCollection.Location"), System.Drawing.Point)
        Me.picCollection.Name = "picCollection"
        Me.picCollection.RightToLeft = CType(resources.GetObject("picCollection.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.picCollection.Size = CType(resources.GetObject("picCollection.Size"), System.Drawing.Size)
        Me.picCollection.SizeMode = CType(resources.GetObject("picCollection.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.picCollection.TabIndex = CType(resources.GetObject("picCollection.TabIndex"), Integer)
        Me.picCollection.TabStop = False
        Me.picCollection.Text = resources.GetString("picCollection.Text")
        Me.ttQLAdvanced.SetToolTip(Me.picCollection, resources.GetString("picCollection.ToolTip"))
        Me.picCollection.Visible = CType(resources.GetObject("picCollection.Visible"), Boolean)
        '
        'rbContinuous
        '
        Me.rbContinuous.AccessibleDescription = CType(resources.GetObject("rbContinuous.AccessibleDescription"), String)
        Me.rbContinuous.AccessibleName = CType(resources.GetObject("rbContinuous.AccessibleName"), String)
        Me.rbContinuous.Anchor = CType(resources.GetObject("rbContinuous.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rbContinuous.Appearance = CType(resources.GetObject("rbContinuous.Appearance"), System.Windows.Forms.Appearance)
        Me.rbContinuous.BackgroundImage = CType(resources.GetObject("rbContinuous.BackgroundImage"), System.Drawing.Image)
        Me.rbContinuous.CheckAlign = CType(resources.GetObject("rbContinuous.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rbContinuous.Dock = CType(resources.GetObject("rbContinuous.Dock"), System.Windows.Forms.DockStyle)
        Me.rbContinuous.Enabled = CType(resources.GetObject("rbContinuous.Enabled"), Boolean)
        Me.rbContinuous.FlatStyle = CType(resources.GetObject("rbContinuous.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rbContinuous.Font = CType(resources.GetObject("rbContinuous.Font"), System.Drawing.Font)
        Me.rbContinuous.Image = CType(resources.GetObject("rbContinuous.Image"), System.Drawing.Image)
        Me.rbContinuous.ImageAlign = CType(resources.GetObject("rbContinuous.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rbContinuous.ImageIndex = CType(resources.GetObject("rbContinuous.ImageIndex"), Integer)
        Me.rbContinuous.ImeMode = CType(resources.GetObject("rbContinuous.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rbContinuous.Location = CType(resources.GetObject("rbContinuous.Location"), System.Drawing.Point)
        Me.rbContinuous.Name = "rbContinuous"
        Me.rbContinuous.RightToLeft = CType(resources.GetObject("rbContinuous.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rbContinuous.Size = CType(resources.GetObject("rbContinuous.Size"), System.Drawing.Size)
        Me.rbContinuous.TabIndex = CType(resources.GetObject("rbContinuous.TabIndex"), Integer)
        Me.rbContinuous.TabStop = True
        Me.rbContinuous.Text = resources.GetString("rbContinuous.Text")
        Me.rbContinuous.TextAlign = CType(resources.GetObject("rbContinuous.TextAlign"), System.Drawing.ContentAlignment)
        Me.ttQLAdvanced.SetToolTip(Me.rbContinuous, resources.GetString("rbContinuous.ToolTip"))
        Me.rbContinuous.Visible = CType(resources.GetObject("rbContinuous.Visible"), Boolean)
        '
        'rbStartup
        '
        Me.rbStartup.AccessibleDescription = CType(resources.GetObject("rbStartup.AccessibleDescription"), String)
        Me.rbStartup.AccessibleName = CType(resources.GetObject("rbStartup.AccessibleName"), String)
        Me.rbStartup.Anchor = CType(resources.GetObject("rbStartup.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rbStartup.Appearance = CType(resources.GetObject("rbStartup.Appearance"), System.Windows.Forms.Appearance)
        Me.rbStartup.BackgroundImage = CType(resources.GetObject("rbStartup.BackgroundImage"), System.Drawing.Image)
        Me.rbStartup.CheckAlign = CType(resources.GetObject("rbStartup.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rbStartup.Dock = CType(resources.GetObject("rbStartup.Dock"), System.Windows.Forms.DockStyle)
        Me.rbStartup.Enabled = CType(resources.GetObject("rbStartup.Enabled"), Boolean)
        Me.rbStartup.FlatStyle = CType(resources.GetObject("rbStartup.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rbStartup.Font = CType(resources.GetObject("rbStartup.Font"), System.Drawing.Font)
        Me.rbStartup.Image = CType(resources.GetObject("rbStartup.Image"), System.Drawing.Image)
        Me.rbStartup.ImageAlign = CType(resources.GetObject("rbStartup.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rbStartup.ImageIndex = CType(resources.GetObject("rbStartup.ImageIndex"), Integer)
        Me.rbStartup.ImeMode = CType(resources.GetObject("rbStartup.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rbStartup.Location = CType(resources.GetObject("rbStartup.Location"), System.Drawing.Point)
        Me.rbStartup.Name = "rbStartup"
        Me.rbStartup.RightToLeft = CType(resources.GetObject("rbStartup.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rbStartup.Size = CType(resources.GetObject("rbStartup.Size"), System.Drawing.Size)
        Me.rbStartup.TabIndex = CType(resources.GetObject("rbStartup.TabIndex"), Integer)
        Me.rbStartup.TabStop = True
        Me.rbStartup.Text = resources.GetString("rbStartup.Text")
        Me.rbStartup.TextAlign = CType(resources.GetObject("rbStartup.TextAlign"), System.Drawing.ContentAlignment)
        Me.ttQLAdvanced.SetToolTip(Me.rbStartup, resources.GetString("rbStartup.ToolTip"))
        Me.rbStartup.Visible = CType(resources.GetObject("rbStartup.Visible"), Boolean)
        '
        'rbManual
        '
        Me.rbManual.AccessibleDescription = CType(resources.GetObject("rbManual.AccessibleDescription"), String)
        Me.rbManual.AccessibleName = CType(resources.GetObject("rbManual.AccessibleName"), String)
        Me.rbManual.Anchor = CType(resources.GetObject("rbManual.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rbManual.Appearance = CType(resources.GetObject("rbManual.Appearance"), System.Windows.Forms.Appearance)
        Me.rbManual.BackgroundImage = CType(resources.GetObject("rbManual.BackgroundImage"), System.Drawing.Image)
        Me.rbManual.CheckAlign = CType(resources.GetObject("rbManual.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rbManual.Checked = True
        Me.rbManual.Dock = CType(resources.GetObject("rbManual.Dock"), System.Windows.Forms.DockStyle)
        Me.rbManual.Enabled = CType(resources.GetObject("rbManual.Enabled"), Boolean)
        Me.rbManual.FlatStyle = CType(resources.GetObject("rbManual.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rbManual.Font = CType(resources.GetObject("rbManual.Font"), System.Drawing.Font)
        Me.rbManual.Image = CType(resources.GetObject("rbManual.Image"), System.Drawing.Image)
        Me.rbManual.ImageAlign = CType(resources.GetObject("rbManual.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rbManual.ImageIndex = CType(resources.GetObject("rbManual.ImageIndex"), Integer)
        Me.rbManual.ImeMode = CType(resources.GetObject("rbManual.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rbManual.Location = CType(resources.GetObject("rbManual.Location"), System.Drawing.Point)
        Me.rbManual.Name = "rbManual"
        Me.rbManual.RightToLeft = CType(resources.GetObject("rbManual.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rbManual.Size = CType(resources.GetObject("rbManual.Size"), System.Drawing.Size)
        Me.rbManual.TabIndex = CType(resources.GetObject("rbManual.TabIndex"), Integer)
        Me.rbManual.TabStop = True
        Me.rbManual.Text = resources.GetString("rbManual.Text")
        Me.rbManual.TextAlign = CType(resources.GetObject("rbManual.TextAlign"), System.Drawing.ContentAlignment)
        Me.ttQLAdvanced.SetToolTip(Me.rbManual, resources.GetString("rbManual.ToolTip"))
        Me.rbManual.Visible = CType(resources.GetObject("rbManual.Visible"), Boolean)
        '
        'lblContinuous
        '
        Me.lblContinuous.AccessibleDescription = CType(resources.GetObject("lblContinuous.AccessibleDescription"), String)
        Me.lblContinuous.AccessibleName = CType(resources.GetObject("lblContinuous.AccessibleName"), String)
        Me.lblContinuous.Anchor = CType(resources.GetObject("lblContinuous.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblContinuous.AutoSize = CType(resources.GetObject("lblContinuous.AutoSize"), Boolean)
        Me.lblContinuous.Dock = CType(resources.GetObject("lblContinuous.Dock"), System.Windows.Forms.DockStyle)
        Me.lblContinuous.Enabled = CType(resources.GetObject("lblContinuous.Enabled"), Boolean)
        Me.lblContinuous.Font = CType(resources.GetObject("lblContinuous.Font"), System.Drawing.Font)
        Me.lblContinuous.Image = CType(resources.GetObject("lblContinuous.Image"), System.Drawing.Image)
        Me.lblContinuous.ImageAlign = CType(resources.GetObject("lblContinuous.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblContinuous.ImageIndex = CType(resources.GetObject("lblContinuous.ImageIndex"), Integer)
        Me.lblContinuous.ImeMode = CType(resources.GetObject("lblContinuous.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblContinuous.Location = CType(resources.GetObject("lblContinuous.Location"), System.Drawing.Point)
        Me.lblContinuous.Name = "lblContinuous"
        Me.lblContinuous.RightToLeft = CType(resources.GetObject("lblContinuous.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblContinuous.Size = CType(resources.GetObject("lblContinuous.Size"), System.Drawing.Size)
        Me.lblContinuous.TabIndex = CType(resources.GetObject("lblContinuous.TabIndex"), Integer)
        Me.lblContinuous.Text = resources.GetString("lblContinuous.Text")
        Me.lblContinuous.TextAlign = CType(resources.GetObject("lblContinuous.TextAlign"), System.Drawing.ContentAlignment)
        Me.ttQLAdvanced.SetToolTip(Me.lblContinuous, resources.GetString("lblContinuous.ToolTip"))
        Me.lblContinuous.Visible = CType(resources.GetObject("lblContinuous.Visible"), Boolean)
        '
        'lblStartup
        '
        Me.lblStartup.AccessibleDescription = CType(resources.GetObject("lblStartup.AccessibleDescription"), String)
        Me.lblStartup.AccessibleName = CType(resources.GetObject("lblStartup.AccessibleName"), String)
        Me.lblStartup.Anchor = CType(resources.GetObject("lblStartup.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblStartup.AutoSize = CType(resources.GetObject("lblStartup.AutoSize"), Boolean)
        Me.lblStartup.Dock = CType(resources.GetObject("lblStartup.Dock"), System.Windows.Forms.DockStyle)
        Me.lblStartup.Enabled = CType(resources.GetObject("lblStartup.Enabled"), Boolean)
        Me.lblStartup.Font = CType(resources.GetObject("lblStartup.Font"), System.Drawing.Font)
        Me.lblStartup.Image = CType(resources.GetObject("lblStartup.Image"), System.Drawing.Image)
        Me.lblStartup.ImageAlign = CType(resources.GetObject("lblStartup.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblStartup.ImageIndex = CType(resources.GetObject("lblStartup.ImageIndex"), Integer)
        Me.lblStartup.ImeMode = CType(resources.GetObject("lblStartup.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblStartup.Location = CType(resources.GetObject("lblStartup.Location"), System.Drawing.Point)
        Me.lblStartup.Name = "lblStartup"
        Me.lblStartup.RightToLeft = CType(resources.GetObject("lblStartup.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblStartup.Size = CType(resources.GetObject("lblStartup.Size"), System.Drawing.Size)
        Me.lblStartup.TabIndex = CType(resources.GetObject("lblStartup.TabIndex"), Integer)
        Me.lblStartup.Text = resources.GetString("lblStartup.Text")
        Me.lblStartup.TextAlign = CType(resources.GetObject("lblStartup.TextAlign"), System.Drawing.ContentAlignment)
        Me.ttQLAdvanced.SetToolTip(Me.lblStartup, resources.GetString("lblStartup.ToolTip"))
        Me.lblStartup.Visible = CType(resources.GetObject("lblStartup.Visible"), Boolean)
        '
        'lblManual
        '
        Me.lblManual.AccessibleDescription = CType(resources.GetObject("lblManual.AccessibleDescription"), String)
        Me.lblManual.AccessibleName = CType(resources.GetObject("lblManual.AccessibleName"), String)
        Me.lblManual.Anchor = CType(resources.GetObject("lblManual.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblManual.AutoSize = CType(resources.GetObject("lblManual.AutoSize"), Boolean)
        Me.lblManual.Dock = CType(resources.GetObject("lblManual.Dock"), System.Windows.Forms.DockStyle)
        Me.lblManual.Enabled = CType(resources.GetObject("lblManual.Enabled"), Boolean)
        Me.lblManual.Font = CType(resources.GetObject("lblManual.Font"), System.Drawing.Font)
        Me.lblManual.Image = CType(resources.GetObject("lblManual.Image"), System.Drawing.Image)
        Me.lblManual.ImageAlign = CType(resources.GetObject("lblManual.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblManual.ImageIndex = CType(resources.GetObject("lblManual.ImageIndex"), Integer)
        Me.lblManual.ImeMode = CType(resources.GetObject("lblManual.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblManual.Location = CType(resources.GetObject("lblManual.Location"), System.Drawing.Point)
        Me.lblManual.Name = "lblManual"
        Me.lblManual.RightToLeft = CType(resources.GetObject("lblManual.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblManual.Size = CType(resources.GetObject("lblManual.Size"), System.Drawing.Size)
        Me.lblManual.TabIndex = CType(resources.GetObject("lblManual.TabIndex"), Integer)
        Me.lblManual.Text = resources.GetString("lblManual.Text")
        Me.lblManual.TextAlign = CType(resources.GetObject("lblManual.TextAlign"), System.Drawing.ContentAlignment)
        Me.ttQLAdvanced.SetToolTip(Me.lblManual, resources.GetString("lblManual.ToolTip"))
        Me.lblManual.Visible = CType(resources.GetObject("lblManual.Visible"), Boolean)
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
        Me.ttQLAdvanced.SetToolTip(Me.btnOK, resources.GetString("btnOK.ToolTip"))
        Me.btnOK.Visible = CType(resources.GetObject("btnOK.Visible"), Boolean)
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
        Me.ttQLAdvanced.SetToolTip(Me.btnCancel, resources.GetString("btnCancel.ToolTip"))
        Me.btnCancel.Visible = CType(resources.GetObject("btnCancel.Visible"), Boolean)
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = CType(resources.GetObject("PictureBox2.AccessibleDescription"), String)
        Me.PictureBox2.AccessibleName = CType(resources.GetObject("PictureBox2.AccessibleName"), String)
        Me.PictureBox2.Anchor = CType(resources.GetObject("PictureBox2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Dock = CType(resources.GetObject("PictureBox2.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox2.Enabled = CType(resources.GetObject("PictureBox2.Enabled"), Boolean)
        Me.PictureBox2.Font = CType(resources.GetObject("PictureBox2.Font"), System.Drawing.Font)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImeMode = CType(resources.GetObject("PictureBox2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox2.Location = CType(resources.GetObject("PictureBox2.Location"), System.Drawing.Point)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.RightToLeft = CType(resources.GetObject("PictureBox2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox2.Size = CType(resources.GetObject("PictureBox2.Size"), System.Drawing.Size)
        Me.PictureBox2.SizeMode = CType(resources.GetObject("PictureBox2.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox2.TabIndex = CType(resources.GetObject("PictureBox2.TabIndex"), Integer)
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Text = resources.GetString("PictureBox2.Text")
        Me.ttQLAdvanced.SetToolTip(Me.PictureBox2, resources.GetString("PictureBox2.ToolTip"))
        Me.PictureBox2.Visible = CType(resources.GetObject("PictureBox2.Visible"), Boolean)
        '
        'btnInitCF
        '
        Me.btnInitCF.AccessibleDescription = CType(resources.GetObject("btnInitCF.AccessibleDescription"), String)
        Me.btnInitCF.AccessibleName = CType(resources.GetObject("btnInitCF.AccessibleName"), String)
        Me.btnInitCF.Anchor = CType(resources.GetObject("btnInitCF.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnInitCF.BackgroundImage = CType(resources.GetObject("btnInitCF.BackgroundImage"), System.Drawing.Image)
        Me.btnInitCF.Dock = CType(resources.GetObject("btnInitCF.Dock"), System.Windows.Forms.DockStyle)
        Me.btnInitCF.Enabled = CType(resources.GetObject("btnInitCF.Enabled"), Boolean)
        Me.btnInitCF.FlatStyle = CType(resources.GetObject("btnInitCF.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnInitCF.Font = CType(resources.GetObject("btnInitCF.Font"), System.Drawing.Font)
        Me.btnInitCF.Image = CType(resources.GetObject("btnInitCF.Image"), System.Drawing.Image)
        Me.btnInitCF.ImageAlign = CType(resources.GetObject("btnInitCF.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnInitCF.ImageIndex = CType(resources.GetObject("btnInitCF.ImageIndex"), Integer)
        Me.btnInitCF.ImeMode = CType(resources.GetObject("btnInitCF.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnInitCF.Location = CType(resources.GetObject("btnInitCF.Location"), System.Drawing.Point)
        Me.btnInitCF.Name = "btnInitCF"
        Me.btnInitCF.RightToLeft = CType(resources.GetObject("btnInitCF.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnInitCF.Size = CType(resources.GetObject("btnInitCF.Size"), System.Drawing.Size)
        Me.btnInitCF.TabIndex = CType(resources.GetObject("btnInitCF.TabIndex"), Integer)
        Me.btnInitCF.Text = resources.GetString("btnInitCF.Text")
        Me.btnInitCF.TextAlign = CType(resources.GetObject("btnInitCF.TextAlign"), System.Drawing.ContentAlignment)
        Me.ttQLAdvanced.SetToolTip(Me.btnInitCF, resources.GetString("btnInitCF.ToolTip"))
        Me.btnInitCF.Visible = CType(resources.GetObject("btnInitCF.Visible"), Boolean)
        '
        'btnViewLogFile
        '
        Me.btnViewLogFile.AccessibleDescription = CType(resources.GetObject("btnViewLogFile.AccessibleDescription"), String)
        Me.btnViewLogFile.AccessibleName = CType(resources.GetObject("btnViewLogFile.AccessibleName"), String)
        Me.btnViewLogFile.Anchor = CType(resources.GetObject("btnViewLogFile.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnViewLogFile.BackgroundImage = CType(resources.GetObject("btnViewLogFile.BackgroundImage"), System.Drawing.Image)
        Me.btnViewLogFile.Dock = CType(resources.GetObject("btnViewLogFile.Dock"), System.Windows.Forms.DockStyle)
        Me.btnViewLogFile.Enabled = CType(resources.GetObject("btnViewLogFile.Enabled"), Boolean)
        Me.btnViewLogFile.FlatStyle = CType(resources.GetObject("btnViewLogFile.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnViewLogFile.Font = CType(resources.GetObject("btnViewLogFile.Font"), System.Drawing.Font)
        Me.btnViewLogFile.Image = CType(resources.GetObject("btnViewLogFile.Image"), System.Drawing.Image)
        Me.btnViewLogFile.ImageAlign = CType(resources.GetObject("btnViewLogFile.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnViewLogFile.ImageIndex = CType(resources.GetObject("btnViewLogFile.ImageIndex"), Integer)
        Me.btnViewLogFile.ImeMode = CType(resources.GetObject("btnViewLogFile.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnViewLogFile.Location = CType(resources.GetObject("btnViewLogFile.Location"), System.Drawing.Point)
        Me.btnViewLogFile.Name = "btnViewLogFile"
        Me.btnViewLogFile.RightToLeft = CType(resources.GetObject("btnViewLogFile.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnViewLogFile.Size = CType(resources.GetObject("btnViewLogFile.Size"), System.Drawing.Size)
        Me.btnViewLogFile.TabIndex = CType(resources.GetObject("btnViewLogFile.TabIndex"), Integer)
        Me.btnViewLogFile.Text = resources.GetString("btnViewLogFile.Text")
        Me.btnViewLogFile.TextAlign = CType(resources.GetObject("btnViewLogFile.TextAlign"), System.Drawing.ContentAlignment)
        Me.ttQLAdvanced.SetToolTip(Me.btnViewLogFile, resources.GetString("btnViewLogFile.ToolTip"))
        Me.btnViewLogFile.Visible = CType(resources.GetObject("btnViewLogFile.Visible"), Boolean)
        '
        'ttQLAdvanced
        '
        Me.ttQLAdvanced.AutoPopDelay = 5000
        Me.ttQLAdvanced.InitialDelay = 1000
        Me.ttQLAdvanced.ReshowDelay = 300
        '
        'QLAdvanced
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
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnViewLogFile, Me.btnInitCF, Me.PictureBox2, Me.btnCancel, Me.btnOK, Me.lblManual, Me.lblStartup, Me.lblContinuous, Me.rbManual, Me.rbStartup, Me.rbContinuous, Me.picCollection, Me.lblHeader})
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
        Me.Name = "QLAdvanced"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ttQLAdvanced.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Visible = CType(resources.GetObject("$this.Visible"), Boolean)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnViewLogFile As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ttQLAdvanced As System.Windows.Forms.ToolTip
    Friend WithEvents rbManual As System.Windows.Forms.RadioButton
    Friend WithEvents rbStartup As System.Windows.Forms.RadioButton
    Friend WithEvents lblContinuous As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnInitCF As System.Windows.Forms.Button
    Friend WithEvents rbContinuous As System.Windows.Forms.RadioButton
    Friend WithEvents picCollection As System.Windows.Forms.PictureBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblStartup As System.Windows.Forms.Label
    Friend WithEvents lblManual As System.Windows.Forms.Label
End Class
