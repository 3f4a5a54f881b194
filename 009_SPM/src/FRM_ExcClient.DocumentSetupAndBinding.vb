' Builds and binds the customer exchange form. CreateFlat and CreateCost set the exchange type,
' choose a strategy from it, then open the window as an MDI child in creation mode. The
' constructor creates the exchange, price calculator, validator and part-info form before
' InitializeComponent runs. The binding helpers point binding sources at standard data and at the
' exchange's command and line tables, then reset them so the controls refresh. Modified copies the
' forwarder and address controls into the exchange before asking whether anything changed.
Imports System.Windows.Forms

Partial Public Class FRM_ExcClient
    Inherits CDocMDI

#Region "context menu RFDN"
#End Region

#Region "CTX INVOICES"

#End Region


    Private WithEvents m_calcul As CCalculPrix

    Public Overrides Function getTypeDocument() As TalvoVia.TypeDocument
        Return TalvoVia.TypeDocument.ExcClient
    End Function
    Public Overrides ReadOnly Property DocType() As TalvoVia.CDeleteDoc_Infos.eTypeDocument
        Get
            Return TalvoVia.CDeleteDoc_Infos.eTypeDocument.ExcClient
        End Get
    End Property

    Public ReadOnly Property Strat() As CExcClient_Strategy
        Get
            Return m_strat
        End Get
    End Property

    Public Shared Sub CreateFlat()
        DebutAttente()
        Dim myWindow As New FRM_ExcClient
        myWindow.m_exc.CMD.IDEXCTYPE = CConstantesManager.getInstance.ExcClient_FlatStock
        ' IDEXCTYPE must be set first, because the strategy is picked from the exchange type.
        myWindow.m_strat = CExcClient_Strategy.getStrategyByIDExcType(myWindow)
        myWindow.MdiParent = m_MDI
        myWindow.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation
        ' The window is shown only if open succeeds, but FinAttente runs either way, so the wait
        ' begun by DebutAttente is always ended.
        If myWindow.open(Of FRM_ExcClient)() Then
            myWindow.Show()
        End If
        FinAttente(False)
    End Sub
    Public Shared Sub CreateCost()
        DebutAttente()
        Dim myWindow As New FRM_ExcClient
        ' Same sequence as CreateFlat; only the exchange type differs.
        myWindow.m_exc.CMD.IDEXCTYPE = CConstantesManager.getInstance.ExcClient_FlatCostStock
        myWindow.m_strat = CExcClient_Strategy.getStrategyByIDExcType(myWindow)
        myWindow.MdiParent = m_MDI
        myWindow.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation
        If myWindow.open(Of FRM_ExcClient)() Then
            myWindow.Show()
        End If
        FinAttente(False)
    End Sub
    Protected Overrides Sub updateDescriptors()
        UsR_Contact1.updatePrefSpread()
        ' Each group box is checked for Nothing before its descriptor is refreshed.
        If m_gbRfDn IsNot Nothing Then m_gbRfDn.updateDescriptor()
        If m_gbInvoice IsNot Nothing Then m_gbInvoice.updateDescriptor()
    End Sub


    ReadOnly Property EXC() As TalvoVia.CExcClient
        Get
            Return m_exc
        End Get
    End Property


    Sub resetBindingsCMD()
        Bind_Cmd.ResetBindings(False)
    End Sub
    Public Sub setBtnChoosePNInViewMode()
        btn_choosepn.Text = ""
        btn_choosepn.Image = My.Resources.PN_VIEW
        btn_choosepn.Enabled = True

    End Sub
    Public Sub New()
        MyBase.New()
        m_exc = New TalvoVia.CExcClient
        m_calcul = New CCalculPrix
        m_validator = New CTextBoxDecimalValidator
        m_frmPNInfos = New FRM_ExcPNINFOS
        Doc.ChargementEnCours = True
        InitializeComponent()
        ' Ready before a vendor exchange's strategy (built by loadDocument, before Load) shows its vendor here.
        tbx_repairStation.initControl(AddressOf repairStationChanged, True, Nothing)

    End Sub


    Protected Overrides Function getNomDroits() As String
        Return "Category_Exchange"
    End Function

    Public Overrides Function getIdFormat() As Integer
        Return m_exc.CMD.IDFORMAT
    End Function

    Public Overrides Function getTitleHeader() As String
        ' Relies on m_strat having been assigned, as the Create methods do before opening.
        Return m_strat.getTitle
    End Function

    Public Overrides Function getNumdoc() As String
        Return m_exc.CMD.NUMDOC
    End Function


    Overrides ReadOnly Property Modified() As Boolean
        Get
            ' Reading this property has side effects: it writes the current forwarder and address
            ' selections into m_exc before the modified checks run.
            If UsR_Transitaire1 IsNot Nothing Then m_exc.Transitaire = UsR_Transitaire1.getTransitaire
            If UsR_DeliveryAddress1 IsNot Nothing Then m_exc.AddressDelivery = UsR_DeliveryAddress1.getSelectedAddressDTS
            If UsR_InvoiceAddress1 IsNot Nothing Then m_exc.AddressInvoice = UsR_InvoiceAddress1.getSelectedAddressDTS

            ' Or is not short-circuiting, so UsR_Transitaire1.isModified is always called. The
            ' OrElse checks after it stop at the first True.
            Return m_exc.isModified _
         Or (UsR_Transitaire1.isModified()) _
        OrElse UsR_DeliveryAddress1.isModified OrElse UsR_InvoiceAddress1.isModified()

        End Get
    End Property
    Private Sub loadSites()
        ' Only the sites returned for the current user can be chosen.
        Bind_Site.DataSource = SPM_Core.Module1.rs_RepairReq.getListeSites(User.IDUser)
    End Sub
    Private Sub initValidator()
        m_validator.add(PRIXUNITATextBox, 2)
        m_validator.add(PRIXUNITVTextBox, 2)
        m_validator.add(tbx_markup, 1)
        m_validator.add(tbx_Total, 2)
        m_validator.add(tbx_TotalTva, 2)
        m_validator.add(tbx_Tva, 2)
    End Sub
    Private Sub bindCombos()
        Bind_Condition.DataSource = DonneesStandard
        Bind_PriorityLevels.DataSource = DonneesStandard
        Bind_Devise.DataSource = DonneesStandard
        Bind_DeviseA.DataSource = DonneesStandard
        Bind_DeviseV.DataSource = DonneesStandard
        Bind_Incoterm.DataSource = DonneesStandard
        Bind_TVA.DataSource = DonneesStandard
        Bind_TypeRepair.DataSource = DonneesStandard.RepairTypes

        If m_exc.Ligne IsNot Nothing Then

            Dim b As Boolean
            ' Despite its name, this is True when the line has no pending changes.
            Dim isModified = m_exc.Ligne.GetChanges Is Nothing
            b = m_exc.Line.IsIDREPAIRTYPENull
            ' A null repair type is shown as 0. Setting SelectedValue can mark the row as changed.
            If b Then cbx_repairtypes.SelectedValue = 0
            ' For example, an untouched line with a null repair type gets 0 in the combo and is
            ' then accepted again, so it has no pending changes.
            If isModified Then m_exc.Ligne.AcceptChanges()
        End If
    End Sub

    Private Sub bindDoc()
        Bind_Cmd.DataSource = m_exc.CMD.Table
        If m_exc.Ligne IsNot Nothing Then
            ' The line source is bound only when a line exists, but the reset below runs in every
            ' case.
            Bind_Line.DataSource = m_exc.Line.Table
        End If
        Bind_Line.ResetBindings(False)
        Bind_Cmd.ResetBindings(False)
        Bind_PriorityLevels.ResetBindings(False)

    End Sub
End Class
