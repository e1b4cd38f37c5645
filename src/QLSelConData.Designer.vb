Partial Class QLSelConData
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

    Friend WithEvents gbConData As System.Windows.Forms.GroupBox
    Friend WithEvents ckbFullName As System.Windows.Forms.CheckBox
    Friend WithEvents ckbHomeFax As System.Windows.Forms.CheckBox
    Friend WithEvents ckbBusPhone As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents ckbEMail As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMobPhone As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ckbHomeAddress As System.Windows.Forms.CheckBox
    Friend WithEvents ckbBusFax As System.Windows.Forms.CheckBox
    Friend WithEvents ckbPager As System.Windows.Forms.CheckBox
    Friend WithEvents ckbBusAddress As System.Windows.Forms.CheckBox
    Friend WithEvents ckbCompany As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ckbHomePhone As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(QLSelConData))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.ckbHomeAddress = New System.Windows.Forms.CheckBox()
        Me.ckbBusFax = New System.Windows.Forms.CheckBox()
        Me.ckbBusAddress = New System.Windows.Forms.CheckBox()
        Me.ckbCompany = New System.Windows.Forms.CheckBox()
        Me.ckbHomePhone = New System.Windows.Forms.CheckBox()
        Me.ckbPager = New System.Windows.Forms.CheckBox()
        Me.ckbMobPhone = New System.Windows.Forms.CheckBox()
        Me.ckbEMail = New System.Windows.Forms.CheckBox()
        Me.ckbBusPhone = New System.Windows.Forms.CheckBox()
        Me.ckbFullName = New System.Windows.Forms.CheckBox()
        Me.gbConData = New System.Windows.Forms.GroupBox()
        Me.ckbHomeFax = New System.Windows.Forms.CheckBox()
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
        'ckbHomeAddress
        '
        Me.ckbHomeAddress.AccessibleDescription = CType(resources.GetObject("ckbHomeAddress.AccessibleDescription"), String)
        Me.ckbHomeAddress.AccessibleName = CType(resources.GetObject("ckbHomeAddress.AccessibleName"), String)
        Me.ckbHomeAddress.Anchor = CType(resources.GetObject("ckbHomeAddress.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbHomeAddress.Appearance = CType(resources.GetObject("ckbHomeAddress.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbHomeAddress.BackgroundImage = CType(resources.GetObject("ckbHomeAddress.BackgroundImage"), System.Drawing.Image)
        Me.ckbHomeAddress.CheckAlign = CType(resources.GetObject("ckbHomeAddress.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbHomeAddress.Checked = True
        Me.ckbHomeAddress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbHomeAddress.Dock = CType(resources.GetObject("ckbHomeAddress.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbHomeAddress.Enabled = CType(resources.GetObject("ckbHomeAddress.Enabled"), Boolean)
        Me.ckbHomeAddress.FlatStyle = CType(resources.GetObject("ckbHomeAddress.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbHomeAddress.Font = CType(resources.GetObject("ckbHomeAddress.Font"), System.Drawing.Font)
        Me.ckbHomeAddress.Image = CType(resources.GetObject("ckbHomeAddress.Image"), System.Drawing.Image)
        Me.ckbHomeAddress.ImageAlign = CType(resources.GetObject("ckbHomeAddress.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbHomeAddress.ImageIndex = CType(resources.GetObject("ckbHomeAddress.ImageIndex"), Integer)
        Me.ckbHomeAddress.ImeMode = CType(resources.GetObject("ckbHomeAddress.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbHomeAddress.Location = CType(resources.GetObject("ckbHomeAddress.Location"), System.Drawing.Point)
        Me.ckbHomeAddress.Name = "ckbHomeAddress"
        Me.ckbHomeAddress.RightToLeft = CType(resources.GetObject("ckbHomeAddress.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbHomeAddress.Size = CType(resources.GetObject("ckbHomeAddress.Size"), System.Drawing.Size)
        Me.ckbHomeAddress.TabIndex = CType(resources.GetObject("ckbHomeAddress.TabIndex"), Integer)
        Me.ckbHomeAddress.Text = resources.GetString("ckbHomeAddress.Text")
        Me.ckbHomeAddress.TextAlign = CType(resources.GetObject("ckbHomeAddress.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbHomeAddress.Visible = CType(resources.GetObject("ckbHomeAddress.Visible"), Boolean)
        '
        'ckbBusFax
        '
        Me.ckbBusFax.AccessibleDescription = CType(resources.GetObject("ckbBusFax.AccessibleDescription"), String)
        Me.ckbBusFax.AccessibleName = CType(resources.GetObject("ckbBusFax.AccessibleName"), String)
        Me.ckbBusFax.Anchor = CType(resources.GetObject("ckbBusFax.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbBusFax.Appearance = CType(resources.GetObject("ckbBusFax.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbBusFax.BackgroundImage = CType(resources.GetObject("ckbBusFax.BackgroundImage"), System.Drawing.Image)
        Me.ckbBusFax.CheckAlign = CType(resources.GetObject("ckbBusFax.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusFax.Checked = True
        Me.ckbBusFax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbBusFax.Dock = CType(resources.GetObject("ckbBusFax.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbBusFax.Enabled = CType(resources.GetObject("ckbBusFax.Enabled"), Boolean)
        Me.ckbBusFax.FlatStyle = CType(resources.GetObject("ckbBusFax.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbBusFax.Font = CType(resources.GetObject("ckbBusFax.Font"), System.Drawing.Font)
        Me.ckbBusFax.Image = CType(resources.GetObject("ckbBusFax.Image"), System.Drawing.Image)
        Me.ckbBusFax.ImageAlign = CType(resources.GetObject("ckbBusFax.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusFax.ImageIndex = CType(resources.GetObject("ckbBusFax.ImageIndex"), Integer)
        Me.ckbBusFax.ImeMode = CType(resources.GetObject("ckbBusFax.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbBusFax.Location = CType(resources.GetObject("ckbBusFax.Location"), System.Drawing.Point)
        Me.ckbBusFax.Name = "ckbBusFax"
        Me.ckbBusFax.RightToLeft = CType(resources.GetObject("ckbBusFax.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbBusFax.Size = CType(resources.GetObject("ckbBusFax.Size"), System.Drawing.Size)
        Me.ckbBusFax.TabIndex = CType(resources.GetObject("ckbBusFax.TabIndex"), Integer)
        Me.ckbBusFax.Text = resources.GetString("ckbBusFax.Text")
        Me.ckbBusFax.TextAlign = CType(resources.GetObject("ckbBusFax.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusFax.Visible = CType(resources.GetObject("ckbBusFax.Visible"), Boolean)
        '
        'ckbBusAddress
        '
        Me.ckbBusAddress.AccessibleDescription = CType(resources.GetObject("ckbBusAddress.AccessibleDescription"), String)
        Me.ckbBusAddress.AccessibleName = CType(resources.GetObject("ckbBusAddress.AccessibleName"), String)
        Me.ckbBusAddress.Anchor = CType(resources.GetObject("ckbBusAddress.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbBusAddress.Appearance = CType(resources.GetObject("ckbBusAddress.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbBusAddress.BackgroundImage = CType(resources.GetObject("ckbBusAddress.BackgroundImage"), System.Drawing.Image)
        Me.ckbBusAddress.CheckAlign = CType(resources.GetObject("ckbBusAddress.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusAddress.Checked = True
        Me.ckbBusAddress.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbBusAddress.Dock = CType(resources.GetObject("ckbBusAddress.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbBusAddress.Enabled = CType(resources.GetObject("ckbBusAddress.Enabled"), Boolean)
        Me.ckbBusAddress.FlatStyle = CType(resources.GetObject("ckbBusAddress.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbBusAddress.Font = CType(resources.GetObject("ckbBusAddress.Font"), System.Drawing.Font)
        Me.ckbBusAddress.Image = CType(resources.GetObject("ckbBusAddress.Image"), System.Drawing.Image)
        Me.ckbBusAddress.ImageAlign = CType(resources.GetObject("ckbBusAddress.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusAddress.ImageIndex = CType(resources.GetObject("ckbBusAddress.ImageIndex"), Integer)
        Me.ckbBusAddress.ImeMode = CType(resources.GetObject("ckbBusAddress.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbBusAddress.Location = CType(resources.GetObject("ckbBusAddress.Location"), System.Drawing.Point)
        Me.ckbBusAddress.Name = "ckbBusAddress"
        Me.ckbBusAddress.RightToLeft = CType(resources.GetObject("ckbBusAddress.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbBusAddress.Size = CType(resources.GetObject("ckbBusAddress.Size"), System.Drawing.Size)
        Me.ckbBusAddress.TabIndex = CType(resources.GetObject("ckbBusAddress.TabIndex"), Integer)
        Me.ckbBusAddress.Text = resources.GetString("ckbBusAddress.Text")
        Me.ckbBusAddress.TextAlign = CType(resources.GetObject("ckbBusAddress.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusAddress.Visible = CType(resources.GetObject("ckbBusAddress.Visible"), Boolean)
        '
        'ckbCompany
        '
        Me.ckbCompany.AccessibleDescription = CType(resources.GetObject("ckbCompany.AccessibleDescription"), String)
        Me.ckbCompany.AccessibleName = CType(resources.GetObject("ckbCompany.AccessibleName"), String)
        Me.ckbCompany.Anchor = CType(resources.GetObject("ckbCompany.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbCompany.Appearance = CType(resources.GetObject("ckbCompany.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbCompany.BackgroundImage = CType(resources.GetObject("ckbCompany.BackgroundImage"), System.Drawing.Image)
        Me.ckbCompany.CheckAlign = CType(resources.GetObject("ckbCompany.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbCompany.Checked = True
        Me.ckbCompany.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbCompany.Dock = CType(resources.GetObject("ckbCompany.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbCompany.Enabled = CType(resources.GetObject("ckbCompany.Enabled"), Boolean)
        Me.ckbCompany.FlatStyle = CType(resources.GetObject("ckbCompany.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbCompany.Font = CType(resources.GetObject("ckbCompany.Font"), System.Drawing.Font)
        Me.ckbCompany.Image = CType(resources.GetObject("ckbCompany.Image"), System.Drawing.Image)
        Me.ckbCompany.ImageAlign = CType(resources.GetObject("ckbCompany.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbCompany.ImageIndex = CType(resources.GetObject("ckbCompany.ImageIndex"), Integer)
        Me.ckbCompany.ImeMode = CType(resources.GetObject("ckbCompany.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbCompany.Location = CType(resources.GetObject("ckbCompany.Location"), System.Drawing.Point)
        Me.ckbCompany.Name = "ckbCompany"
        Me.ckbCompany.RightToLeft = CType(resources.GetObject("ckbCompany.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbCompany.Size = CType(resources.GetObject("ckbCompany.Size"), System.Drawing.Size)
        Me.ckbCompany.TabIndex = CType(resources.GetObject("ckbCompany.TabIndex"), Integer)
        Me.ckbCompany.Text = resources.GetString("ckbCompany.Text")
        Me.ckbCompany.TextAlign = CType(resources.GetObject("ckbCompany.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbCompany.Visible = CType(resources.GetObject("ckbCompany.Visible"), Boolean)
        '
        'ckbHomePhone
        '
        Me.ckbHomePhone.AccessibleDescription = CType(resources.GetObject("ckbHomePhone.AccessibleDescription"), String)
        Me.ckbHomePhone.AccessibleName = CType(resources.GetObject("ckbHomePhone.AccessibleName"), String)
        Me.ckbHomePhone.Anchor = CType(resources.GetObject("ckbHomePhone.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbHomePhone.Appearance = CType(resources.GetObject("ckbHomePhone.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbHomePhone.BackgroundImage = CType(resources.GetObject("ckbHomePhone.BackgroundImage"), System.Drawing.Image)
        Me.ckbHomePhone.CheckAlign = CType(resources.GetObject("ckbHomePhone.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbHomePhone.Checked = True
        Me.ckbHomePhone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbHomePhone.Dock = CType(resources.GetObject("ckbHomePhone.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbHomePhone.Enabled = CType(resources.GetObject("ckbHomePhone.Enabled"), Boolean)
        Me.ckbHomePhone.FlatStyle = CType(resources.GetObject("ckbHomePhone.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbHomePhone.Font = CType(resources.GetObject("ckbHomePhone.Font"), System.Drawing.Font)
        Me.ckbHomePhone.Image = CType(resources.GetObject("ckbHomePhone.Image"), System.Drawing.Image)
        Me.ckbHomePhone.ImageAlign = CType(resources.GetObject("ckbHomePhone.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbHomePhone.ImageIndex = CType(resources.GetObject("ckbHomePhone.ImageIndex"), Integer)
        Me.ckbHomePhone.ImeMode = CType(resources.GetObject("ckbHomePhone.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbHomePhone.Location = CType(resources.GetObject("ckbHomePhone.Location"), System.Drawing.Point)
        Me.ckbHomePhone.Name = "ckbHomePhone"
        Me.ckbHomePhone.RightToLeft = CType(resources.GetObject("ckbHomePhone.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbHomePhone.Size = CType(resources.GetObject("ckbHomePhone.Size"), System.Drawing.Size)
        Me.ckbHomePhone.TabIndex = CType(resources.GetObject("ckbHomePhone.TabIndex"), Integer)
        Me.ckbHomePhone.Text = resources.GetString("ckbHomePhone.Text")
        Me.ckbHomePhone.TextAlign = CType(resources.GetObject("ckbHomePhone.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbHomePhone.Visible = CType(resources.GetObject("ckbHomePhone.Visible"), Boolean)
        '
        'ckbPager
        '
        Me.ckbPager.AccessibleDescription = CType(resources.GetObject("ckbPager.AccessibleDescription"), String)
        Me.ckbPager.AccessibleName = CType(resources.GetObject("ckbPager.AccessibleName"), String)
        Me.ckbPager.Anchor = CType(resources.GetObject("ckbPager.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbPager.Appearance = CType(resources.GetObject("ckbPager.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbPager.BackgroundImage = CType(resources.GetObject("ckbPager.BackgroundImage"), System.Drawing.Image)
        Me.ckbPager.CheckAlign = CType(resources.GetObject("ckbPager.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbPager.Checked = True
        Me.ckbPager.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbPager.Dock = CType(resources.GetObject("ckbPager.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbPager.Enabled = CType(resources.GetObject("ckbPager.Enabled"), Boolean)
        Me.ckbPager.FlatStyle = CType(resources.GetObject("ckbPager.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbPager.Font = CType(resources.GetObject("ckbPager.Font"), System.Drawing.Font)
        Me.ckbPager.Image = CType(resources.GetObject("ckbPager.Image"), System.Drawing.Image)
        Me.ckbPager.ImageAlign = CType(resources.GetObject("ckbPager.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbPager.ImageIndex = CType(resources.GetObject("ckbPager.ImageIndex"), Integer)
        Me.ckbPager.ImeMode = CType(resources.GetObject("ckbPager.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbPager.Location = CType(resources.GetObject("ckbPager.Location"), System.Drawing.Point)
        Me.ckbPager.Name = "ckbPager"
        Me.ckbPager.RightToLeft = CType(resources.GetObject("ckbPager.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbPager.Size = CType(resources.GetObject("ckbPager.Size"), System.Drawing.Size)
        Me.ckbPager.TabIndex = CType(resources.GetObject("ckbPager.TabIndex"), Integer)
        Me.ckbPager.Text = resources.GetString("ckbPager.Text")
        Me.ckbPager.TextAlign = CType(resources.GetObject("ckbPager.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbPager.Visible = CType(resources.GetObject("ckbPager.Visible"), Boolean)
        '
        'ckbMobPhone
        '
        Me.ckbMobPhone.AccessibleDescription = CType(resources.GetObject("ckbMobPhone.AccessibleDescription"), String)
        Me.ckbMobPhone.AccessibleName = CType(resources.GetObject("ckbMobPhone.AccessibleName"), String)
        Me.ckbMobPhone.Anchor = CType(resources.GetObject("ckbMobPhone.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbMobPhone.Appearance = CType(resources.GetObject("ckbMobPhone.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbMobPhone.BackgroundImage = CType(resources.GetObject("ckbMobPhone.BackgroundImage"), System.Drawing.Image)
        Me.ckbMobPhone.CheckAlign = CType(resources.GetObject("ckbMobPhone.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbMobPhone.Checked = True
        Me.ckbMobPhone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbMobPhone.Dock = CType(resources.GetObject("ckbMobPhone.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbMobPhone.Enabled = CType(resources.GetObject("ckbMobPhone.Enabled"), Boolean)
        Me.ckbMobPhone.FlatStyle = CType(resources.GetObject("ckbMobPhone.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbMobPhone.Font = CType(resources.GetObject("ckbMobPhone.Font"), System.Drawing.Font)
        Me.ckbMobPhone.Image = CType(resources.GetObject("ckbMobPhone.Image"), System.Drawing.Image)
        Me.ckbMobPhone.ImageAlign = CType(resources.GetObject("ckbMobPhone.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbMobPhone.ImageIndex = CType(resources.GetObject("ckbMobPhone.ImageIndex"), Integer)
        Me.ckbMobPhone.ImeMode = CType(resources.GetObject("ckbMobPhone.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbMobPhone.Location = CType(resources.GetObject("ckbMobPhone.Location"), System.Drawing.Point)
        Me.ckbMobPhone.Name = "ckbMobPhone"
        Me.ckbMobPhone.RightToLeft = CType(resources.GetObject("ckbMobPhone.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbMobPhone.Size = CType(resources.GetObject("ckbMobPhone.Size"), System.Drawing.Size)
        Me.ckbMobPhone.TabIndex = CType(resources.GetObject("ckbMobPhone.TabIndex"), Integer)
        Me.ckbMobPhone.Text = resources.GetString("ckbMobPhone.Text")
        Me.ckbMobPhone.TextAlign = CType(resources.GetObject("ckbMobPhone.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbMobPhone.Visible = CType(resources.GetObject("ckbMobPhone.Visible"), Boolean)
        '
        'ckbEMail
        '
        Me.ckbEMail.AccessibleDescription = CType(resources.GetObject("ckbEMail.AccessibleDescription"), String)
        Me.ckbEMail.AccessibleName = CType(resources.GetObject("ckbEMail.AccessibleName"), String)
        Me.ckbEMail.Anchor = CType(resources.GetObject("ckbEMail.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbEMail.Appearance = CType(resources.GetObject("ckbEMail.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbEMail.BackgroundImage = CType(resources.GetObject("ckbEMail.BackgroundImage"), System.Drawing.Image)
        Me.ckbEMail.CheckAlign = CType(resources.GetObject("ckbEMail.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbEMail.Checked = True
        Me.ckbEMail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbEMail.Dock = CType(resources.GetObject("ckbEMail.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbEMail.Enabled = CType(resources.GetObject("ckbEMail.Enabled"), Boolean)
        Me.ckbEMail.FlatStyle = CType(resources.GetObject("ckbEMail.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbEMail.Font = CType(resources.GetObject("ckbEMail.Font"), System.Drawing.Font)
        Me.ckbEMail.Image = CType(resources.GetObject("ckbEMail.Image"), System.Drawing.Image)
        Me.ckbEMail.ImageAlign = CType(resources.GetObject("ckbEMail.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbEMail.ImageIndex = CType(resources.GetObject("ckbEMail.ImageIndex"), Integer)
        Me.ckbEMail.ImeMode = CType(resources.GetObject("ckbEMail.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbEMail.Location = CType(resources.GetObject("ckbEMail.Location"), System.Drawing.Point)
        Me.ckbEMail.Name = "ckbEMail"
        Me.ckbEMail.RightToLeft = CType(resources.GetObject("ckbEMail.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbEMail.Size = CType(resources.GetObject("ckbEMail.Size"), System.Drawing.Size)
        Me.ckbEMail.TabIndex = CType(resources.GetObject("ckbEMail.TabIndex"), Integer)
        Me.ckbEMail.Text = resources.GetString("ckbEMail.Text")
        Me.ckbEMail.TextAlign = CType(resources.GetObject("ckbEMail.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbEMail.Visible = CType(resources.GetObject("ckbEMail.Visible"), Boolean)
        '
        'ckbBusPhone
        '
        Me.ckbBusPhone.AccessibleDescription = CType(resources.GetObject("ckbBusPhone.AccessibleDescription"), String)
        Me.ckbBusPhone.AccessibleName = CType(resources.GetObject("ckbBusPhone.AccessibleName"), String)
        Me.ckbBusPhone.Anchor = CType(resources.GetObject("ckbBusPhone.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbBusPhone.Appearance = CType(resources.GetObject("ckbBusPhone.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbBusPhone.BackgroundImage = CType(resources.GetObject("ckbBusPhone.BackgroundImage"), System.Drawing.Image)
        Me.ckbBusPhone.CheckAlign = CType(resources.GetObject("ckbBusPhone.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusPhone.Checked = True
        Me.ckbBusPhone.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbBusPhone.Dock = CType(resources.GetObject("ckbBusPhone.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbBusPhone.Enabled = CType(resources.GetObject("ckbBusPhone.Enabled"), Boolean)
        Me.ckbBusPhone.FlatStyle = CType(resources.GetObject("ckbBusPhone.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbBusPhone.Font = CType(resources.GetObject("ckbBusPhone.Font"), System.Drawing.Font)
        Me.ckbBusPhone.Image = CType(resources.GetObject("ckbBusPhone.Image"), System.Drawing.Image)
        Me.ckbBusPhone.ImageAlign = CType(resources.GetObject("ckbBusPhone.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusPhone.ImageIndex = CType(resources.GetObject("ckbBusPhone.ImageIndex"), Integer)
        Me.ckbBusPhone.ImeMode = CType(resources.GetObject("ckbBusPhone.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbBusPhone.Location = CType(resources.GetObject("ckbBusPhone.Location"), System.Drawing.Point)
        Me.ckbBusPhone.Name = "ckbBusPhone"
        Me.ckbBusPhone.RightToLeft = CType(resources.GetObject("ckbBusPhone.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbBusPhone.Size = CType(resources.GetObject("ckbBusPhone.Size"), System.Drawing.Size)
        Me.ckbBusPhone.TabIndex = CType(resources.GetObject("ckbBusPhone.TabIndex"), Integer)
        Me.ckbBusPhone.Text = resources.GetString("ckbBusPhone.Text")
        Me.ckbBusPhone.TextAlign = CType(resources.GetObject("ckbBusPhone.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbBusPhone.Visible = CType(resources.GetObject("ckbBusPhone.Visible"), Boolean)
        '
        'ckbFullName
        '
        Me.ckbFullName.AccessibleDescription = CType(resources.GetObject("ckbFullName.AccessibleDescription"), String)
        Me.ckbFullName.AccessibleName = CType(resources.GetObject("ckbFullName.AccessibleName"), String)
        Me.ckbFullName.Anchor = CType(resources.GetObject("ckbFullName.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbFullName.Appearance = CType(resources.GetObject("ckbFullName.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbFullName.BackgroundImage = CType(resources.GetObject("ckbFullName.BackgroundImage"), System.Drawing.Image)
        Me.ckbFullName.CheckAlign = CType(resources.GetObject("ckbFullName.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbFullName.Checked = True
        Me.ckbFullName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbFullName.Dock = CType(resources.GetObject("ckbFullName.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbFullName.Enabled = CType(resources.GetObject("ckbFullName.Enabled"), Boolean)
        Me.ckbFullName.FlatStyle = CType(resources.GetObject("ckbFullName.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbFullName.Font = CType(resources.GetObject("ckbFullName.Font"), System.Drawing.Font)
        Me.ckbFullName.Image = CType(resources.GetObject("ckbFullName.Image"), System.Drawing.Image)
        Me.ckbFullName.ImageAlign = CType(resources.GetObject("ckbFullName.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbFullName.ImageIndex = CType(resources.GetObject("ckbFullName.ImageIndex"), Integer)
        Me.ckbFullName.ImeMode = CType(resources.GetObject("ckbFullName.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbFullName.Location = CType(resources.GetObject("ckbFullName.Location"), System.Drawing.Point)
        Me.ckbFullName.Name = "ckbFullName"
        Me.ckbFullName.RightToLeft = CType(resources.GetObject("ckbFullName.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbFullName.Size = CType(resources.GetObject("ckbFullName.Size"), System.Drawing.Size)
        Me.ckbFullName.TabIndex = CType(resources.GetObject("ckbFullName.TabIndex"), Integer)
        Me.ckbFullName.Text = resources.GetString("ckbFullName.Text")
        Me.ckbFullName.TextAlign = CType(resources.GetObject("ckbFullName.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbFullName.Visible = CType(resources.GetObject("ckbFullName.Visible"), Boolean)
        '
        'gbConData
        '
        Me.gbConData.AccessibleDescription = CType(resources.GetObject("gbConData.AccessibleDescription"), String)
        Me.gbConData.AccessibleName = CType(resources.GetObject("gbConData.AccessibleName"), String)
        Me.gbConData.Anchor = CType(resources.GetObject("gbConData.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.gbConData.BackgroundImage = CType(resources.GetObject("gbConData.BackgroundImage"), System.Drawing.Image)
        Me.gbConData.Dock = CType(resources.GetObject("gbConData.Dock"), System.Windows.Forms.DockStyle)
        Me.gbConData.Enabled = CType(resources.GetObject("gbConData.Enabled"), Boolean)
        Me.gbConData.Font = CType(resources.GetObject("gbConData.Font"), System.Drawing.Font)
        Me.gbConData.ImeMode = CType(resources.GetObject("gbConData.ImeMode"), System.Windows.Forms.ImeMode)
        Me.gbConData.Location = CType(resources.GetObject("gbConData.Location"), System.Drawing.Point)
        Me.gbConData.Name = "gbConData"
        Me.gbConData.RightToLeft = CType(resources.GetObject("gbConData.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.gbConData.Size = CType(resources.GetObject("gbConData.Size"), System.Drawing.Size)
        Me.gbConData.TabIndex = CType(resources.GetObject("gbConData.TabIndex"), Integer)
        Me.gbConData.TabStop = False
        Me.gbConData.Text = resources.GetString("gbConData.Text")
        Me.gbConData.Visible = CType(resources.GetObject("gbConData.Visible"), Boolean)
        '
        'ckbHomeFax
        '
        Me.ckbHomeFax.AccessibleDescription = CType(resources.GetObject("ckbHomeFax.AccessibleDescription"), String)
        Me.ckbHomeFax.AccessibleName = CType(resources.GetObject("ckbHomeFax.AccessibleName"), String)
        Me.ckbHomeFax.Anchor = CType(resources.GetObject("ckbHomeFax.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ckbHomeFax.Appearance = CType(resources.GetObject("ckbHomeFax.Appearance"), System.Windows.Forms.Appearance)
        Me.ckbHomeFax.BackgroundImage = CType(resources.GetObject("ckbHomeFax.BackgroundImage"), System.Drawing.Image)
        Me.ckbHomeFax.CheckAlign = CType(resources.GetObject("ckbHomeFax.CheckAlign"), System.Drawing.ContentAlignment)
        Me.ckbHomeFax.Checked = True
        Me.ckbHomeFax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbHomeFax.Dock = CType(resources.GetObject("ckbHomeFax.Dock"), System.Windows.Forms.DockStyle)
        Me.ckbHomeFax.Enabled = CType(resources.GetObject("ckbHomeFax.Enabled"), Boolean)
        Me.ckbHomeFax.FlatStyle = CType(resources.GetObject("ckbHomeFax.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.ckbHomeFax.Font = CType(resources.GetObject("ckbHomeFax.Font"), System.Drawing.Font)
        Me.ckbHomeFax.Image = CType(resources.GetObject("ckbHomeFax.Image"), System.Drawing.Image)
        Me.ckbHomeFax.ImageAlign = CType(resources.GetObject("ckbHomeFax.ImageAlign"), System.Drawing.ContentAlignment)
        Me.ckbHomeFax.ImageIndex = CType(resources.GetObject("ckbHomeFax.ImageIndex"), Integer)
        Me.ckbHomeFax.ImeMode = CType(resources.GetObject("ckbHomeFax.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ckbHomeFax.Location = CType(resources.GetObject("ckbHomeFax.Location"), System.Drawing.Point)
        Me.ckbHomeFax.Name = "ckbHomeFax"
        Me.ckbHomeFax.RightToLeft = CType(resources.GetObject("ckbHomeFax.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ckbHomeFax.Size = CType(resources.GetObject("ckbHomeFax.Size"), System.Drawing.Size)
        Me.ckbHomeFax.TabIndex = CType(resources.GetObject("ckbHomeFax.TabIndex"), Integer)
        Me.ckbHomeFax.Text = resources.GetString("ckbHomeFax.Text")
        Me.ckbHomeFax.TextAlign = CType(resources.GetObject("ckbHomeFax.TextAlign"), System.Drawing.ContentAlignment)
        Me.ckbHomeFax.Visible = CType(resources.GetObject("ckbHomeFax.Visible"), Boolean)
        '
        'QLSelConData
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
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ckbHomeFax, Me.PictureBox1, Me.lblHeader, Me.btnCancel, Me.btnOK, Me.ckbHomeAddress, Me.ckbBusFax, Me.ckbBusAddress, Me.ckbCompany, Me.ckbHomePhone, Me.ckbPager, Me.ckbMobPhone, Me.ckbEMail, Me.ckbBusPhone, Me.ckbFullName, Me.gbConData})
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
        Me.Name = "QLSelConData"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.Visible = CType(resources.GetObject("$this.Visible"), Boolean)
        Me.ResumeLayout(False)

    End Sub
End Class
