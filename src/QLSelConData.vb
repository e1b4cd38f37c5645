Option Strict Off
Option Explicit On 

Imports Microsoft.VisualBasic
Imports System.Resources
''' <summary>
''' Dialog showing eleven contact fields as check boxes, restored from and stored into an eleven-bit
''' mask: 1 for full name, doubling up to 1024 for home fax.
''' </summary>
Public Class QLSelConData
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    '=====================================================================
    ' FUNCTION:     QLSelConData_Load
    ' PARAMETERS:   sender : INPUT : Object which called the function
    '               e :      INPUT : Event argument provided
    '                              by calling object
    ' PURPOSE:      Load contact data resources in current language.
    ' COMMENTS:     Sub called to load contact selection dialog
    ' FUNCTION ASSUMPTIONS:
    '   - NONE
    Private Sub QLSelConData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Const blnVisited As Boolean = True
        Dim rmComponents As ResourceManager

        QLTraceEnter("QLSelConData_Load")

        Try
            ' Activate the contact resources in current language.
            rmComponents = New ResourceManager("SyviTor.Strings", Me.GetType().Assembly)

            ' Load text for the form, label and group box.
            ' Load text for checkboxes.
            ' Load text for command buttons.
            Me.Text = rmComponents.GetString("QL_SD_CON_TITLE")
            ' These strings replace the texts InitializeComponent loaded from the form resources.
            Me.lblHeader.Text = rmComponents.GetString("QL_SD_CON_HEADER")
            Me.gbConData.Text = rmComponents.GetString("QL_SD_CON_GROUP_HEADER")
            Me.ckbFullName.Text = rmComponents.GetString("QL_SD_CON_FULL_NAME")
            Me.ckbBusPhone.Text = rmComponents.GetString("QL_SD_CON_BUS_PHONE")
            Me.ckbEMail.Text = rmComponents.GetString("QL_SD_CON_EMAIL")
            Me.ckbMobPhone.Text = rmComponents.GetString("QL_SD_CON_MOB_PHONE")
            Me.ckbPager.Text = rmComponents.GetString("QL_SD_CON_PAGER")
            Me.ckbHomePhone.Text = rmComponents.GetString("QL_SD_CON_HOME_PHONE")
            Me.ckbCompany.Text = rmComponents.GetString("QL_SD_CON_COMPANY")
            Me.ckbBusAddress.Text = rmComponents.GetString("QL_SD_CON_BUS_ADDR")
            Me.ckbBusFax.Text = rmComponents.GetString("QL_SD_CON_BUS_FAX")
            Me.ckbHomeAddress.Text = rmComponents.GetString("QL_SD_CON_HOME_ADDR")
            Me.ckbHomeFax.Text = rmComponents.GetString("QL_SD_CON_HOME_FAX")
            Me.btnOK.Text = rmComponents.GetString("QL_OK_BTN")
            Me.btnCancel.Text = rmComponents.GetString("QL_CANCEL_BTN")

            ' Release the component resource manager.
            rmComponents.ReleaseAllResources()

            ' If this is not the first visit then load the contact
            ' data pending from selected contacts. Otherwise, load
            ' the saved contacts data.
            If gblnSelConDataVisited = blnVisited Then
                ' Check check boxes per global section data.
                ' Keep check box settings as global selection data.
                Me.ckbFullName.Checked = (gdwPendingContactsData And 1)
                ' With Option Strict Off, the masked Integer becomes a Boolean, so any nonzero
                ' result checks the box. With data 6, And 2 gives 2 and the box is checked.
                Me.ckbBusPhone.Checked = (gdwPendingContactsData And 2)
                Me.ckbEMail.Checked = (gdwPendingContactsData And 4)
                Me.ckbMobPhone.Checked = (gdwPendingContactsData And 8)
                Me.ckbPager.Checked = (gdwPendingContactsData And 16)
                Me.ckbHomePhone.Checked = (gdwPendingContactsData And 32)
                Me.ckbCompany.Checked = (gdwPendingContactsData And 64)
                Me.ckbBusAddress.Checked = (gdwPendingContactsData And 128)
                Me.ckbBusFax.Checked = (gdwPendingContactsData And 256)
                Me.ckbHomeAddress.Checked = (gdwPendingContactsData And 512)
                Me.ckbHomeFax.Checked = (gdwPendingContactsData And 1024)
            Else
                ' Check check boxes per global section data.
                ' Keep check box settings as global selection data.
                Me.ckbFullName.Checked = (gdwContactsData And 1)
                ' Until OK has set the visited flag, the saved data sets the boxes, using the same
                ' masks as the pending branch.
                Me.ckbBusPhone.Checked = (gdwContactsData And 2)
                Me.ckbEMail.Checked = (gdwContactsData And 4)
                Me.ckbMobPhone.Checked = (gdwContactsData And 8)
                Me.ckbPager.Checked = (gdwContactsData And 16)
                Me.ckbHomePhone.Checked = (gdwContactsData And 32)
                Me.ckbCompany.Checked = (gdwContactsData And 64)
                Me.ckbBusAddress.Checked = (gdwContactsData And 128)
                Me.ckbBusFax.Checked = (gdwContactsData And 256)
                Me.ckbHomeAddress.Checked = (gdwContactsData And 512)
                Me.ckbHomeFax.Checked = (gdwContactsData And 1024)
            End If
        Catch
            ' After a failure, boxes not yet restored keep the designer default, which is checked.
            QLErrMsg()
        End Try

        ' This runs after the Catch as well, so each QLTraceEnter is matched by an exit.
        QLTraceExit()
    End Sub

    '=====================================================================
    ' FUNCTION:     btnOK_Click
    ' PARAMETERS:   sender : INPUT : Object which called the function
    '               e :      INPUT : Event argument provided
    '                              by calling object
    ' PURPOSE:      Add data bits for all checked items.
    ' COMMENTS:     Sub called to add data bits for all checked items.
    ' FUNCTION ASSUMPTIONS:
    '   - NONE
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        QLTraceEnter("btnOK_Click")

        Try
            ' Clear pending contacts data bits.
            ' Add data bits for all checked items.
            gdwPendingContactsData = 0

            ' Pending data is reset to 0 first, so unticked items lose their bit. All eleven
            ' ticked gives 2047. Each value here must match its mask in QLSelConData_Load.
            If Me.ckbFullName.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 1
            If Me.ckbBusPhone.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 2
            If Me.ckbEMail.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 4
            If Me.ckbMobPhone.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 8
            If Me.ckbPager.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 16
            If Me.ckbHomePhone.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 32
            If Me.ckbCompany.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 64
            If Me.ckbBusAddress.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 128
            If Me.ckbBusFax.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 256
            If Me.ckbHomeAddress.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 512
            If Me.ckbHomeFax.Checked Then gdwPendingContactsData = gdwPendingContactsData Or 1024

            ' Setting the flag makes the next Load show these pending bits instead of the saved
            ' data.
            gblnSelConDataVisited = True
        Catch
            ' A failure here leaves the visited flag as it was, so the next Load does not rely on
            ' a partly built pending mask.
            QLErrMsg()
        End Try

        QLTraceExit()
    End Sub
End Class
