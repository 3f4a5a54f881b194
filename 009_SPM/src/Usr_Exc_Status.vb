' Hosts a stock status panel and a vendor status panel, shows one at a time and remembers it in
' m_selectedUsrStatus. setEXCStock and setEXCVendor switch visibility only when the panel changes,
' then always hand it the client form and the command's status id. isComboChoixClientValide
' delegates to the selected panel, so one set method must run first.
Imports TalvoVia
Public Class Usr_Exc_Status
    Inherits UserControl

    Public Sub New()
        MyBase.New()
        initComponent()
    End Sub

    ''' <summary>
    ''' The constructor calls this, so a subclass can replace how the controls are built.
    ''' </summary>
    Public Overridable Sub initComponent()
        InitializeComponent()
    End Sub

    Private m_selectedUsrStatus As IUsr_Status

    Public ReadOnly Property SelectedUsrStatus As IUsr_Status
        Get
            Return m_selectedUsrStatus
        End Get
    End Property


    Public Function isComboChoixClientValide() As Boolean
        Return m_selectedUsrStatus.isComboChoixClientValide
    End Function


    Public Sub setEXCStock(frm As FRM_ExcClient)
        ' The stock panel is already shown, so only the form and status are refreshed.
        If m_selectedUsrStatus Is Usr_Exc_Status_Stock Then
            m_selectedUsrStatus.FRM = frm
            m_selectedUsrStatus.initStatut(frm.EXC.CMD.IDSTATUT)
            Exit Sub
        Else
            Usr_Exc_Status_Stock.Visible = True
            Usr_Exc_Status_Vendor.Visible = False

            ' The panel is switched before FRM and the status are set on it.
            m_selectedUsrStatus = Usr_Exc_Status_Stock
            m_selectedUsrStatus.FRM = frm
            m_selectedUsrStatus.initStatut(frm.EXC.CMD.IDSTATUT)
        End If

    End Sub

   

    Public Sub setEXCVendor(frm As FRM_ExcClient)
        If m_selectedUsrStatus Is Usr_Exc_Status_Vendor Then
            m_selectedUsrStatus.FRM = frm
            m_selectedUsrStatus.initStatut(frm.EXC.CMD.IDSTATUT)
            Exit Sub
        Else

            Usr_Exc_Status_Stock.Visible = False
            Usr_Exc_Status_Vendor.Visible = True

            m_selectedUsrStatus = Usr_Exc_Status_Vendor
            m_selectedUsrStatus.FRM = frm
            m_selectedUsrStatus.initStatut(frm.EXC.CMD.IDSTATUT)
        End If


    End Sub

End Class
