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
                Me.ckbFullName.Checked = (gdwPendingContactsData And QL_CONDATA_FULL_NAME)
                ' With Option Strict Off, the masked Integer becomes a Boolean, so any nonzero
                ' result checks the box. With data 6, And 2 gives 2 and the box is checked.
                Me.ckbBusPhone.Checked = (gdwPendingContactsData And QL_CONDATA_BUS_PHONE)
                Me.ckbEMail.Checked = (gdwPendingContactsData And QL_CONDATA_EMAIL)
                Me.ckbMobPhone.Checked = (gdwPendingContactsData And QL_CONDATA_MOB_PHONE)
                Me.ckbPager.Checked = (gdwPendingContactsData And QL_CONDATA_PAGER)
                Me.ckbHomePhone.Checked = (gdwPendingContactsData And QL_CONDATA_HOME_PHONE)
                Me.ckbCompany.Checked = (gdwPendingContactsData And QL_CONDATA_COMPANY)
                Me.ckbBusAddress.Checked = (gdwPendingContactsData And QL_CONDATA_BUS_ADDR)
                Me.ckbBusFax.Checked = (gdwPendingContactsData And QL_CONDATA_BUS_FAX)
                Me.ckbHomeAddress.Checked = (gdwPendingContactsData And QL_CONDATA_HOME_ADDR)
                Me.ckbHomeFax.Checked = (gdwPendingContactsData And QL_CONDATA_HOME_FAX)
            Else
                ' Check check boxes per global section data.
                ' Keep check box settings as global selection data.
                Me.ckbFullName.Checked = (gdwContactsData And QL_CONDATA_FULL_NAME)
                ' Until OK has set the visited flag, the saved data sets the boxes, using the same
                ' masks as the pending branch.
                Me.ckbBusPhone.Checked = (gdwContactsData And QL_CONDATA_BUS_PHONE)
                Me.ckbEMail.Checked = (gdwContactsData And QL_CONDATA_EMAIL)
                Me.ckbMobPhone.Checked = (gdwContactsData And QL_CONDATA_MOB_PHONE)
                Me.ckbPager.Checked = (gdwContactsData And QL_CONDATA_PAGER)
                Me.ckbHomePhone.Checked = (gdwContactsData And QL_CONDATA_HOME_PHONE)
                Me.ckbCompany.Checked = (gdwContactsData And QL_CONDATA_COMPANY)
                Me.ckbBusAddress.Checked = (gdwContactsData And QL_CONDATA_BUS_ADDR)
                Me.ckbBusFax.Checked = (gdwContactsData And QL_CONDATA_BUS_FAX)
                Me.ckbHomeAddress.Checked = (gdwContactsData And QL_CONDATA_HOME_ADDR)
                Me.ckbHomeFax.Checked = (gdwContactsData And QL_CONDATA_HOME_FAX)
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
            If Me.ckbFullName.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_FULL_NAME
            If Me.ckbBusPhone.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_BUS_PHONE
            If Me.ckbEMail.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_EMAIL
            If Me.ckbMobPhone.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_MOB_PHONE
            If Me.ckbPager.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_PAGER
            If Me.ckbHomePhone.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_HOME_PHONE
            If Me.ckbCompany.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_COMPANY
            If Me.ckbBusAddress.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_BUS_ADDR
            If Me.ckbBusFax.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_BUS_FAX
            If Me.ckbHomeAddress.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_HOME_ADDR
            If Me.ckbHomeFax.Checked Then gdwPendingContactsData = gdwPendingContactsData Or QL_CONDATA_HOME_FAX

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
