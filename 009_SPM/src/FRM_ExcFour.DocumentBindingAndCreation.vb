' Supplies this exchange document's identity (type, number, format, print title) from m_eo.CMD,
' binds the form's data sources and builds a new document from a client exchange.
' CreateEO_FromExcClient loads m_eo and hands over to CreateEO_FromDoc. That method stamps the
' user and dates, runs initDocument and then vendorChanged. vendorChanged sets the addresses,
' currency and title from the vendor. Every member reads m_eo, so it must be loaded before any of
' them is called.
Imports TalvoVia
Imports SPM_Core.Module1
Imports SPM_DBUpdater.Module1
Imports SPM_WPF
Imports SPM.CacheTools
Imports AMS_AlgoSyntheseDim

Partial Public Class FRM_ExcFour
    Inherits CDocMDI


    Public Overrides Function getTypeDocument() As TypeDocument
        Return TypeDocument.EXCFour
    End Function
    Public Overrides Function getNumdoc() As String
        Return m_eo.CMD.NUMDOC
    End Function
    Public Overrides Function getIdFormat() As Integer
        Return m_eo.CMD.IDFORMAT
    End Function
    ''' <summary>
    ''' The printed title depends on ISLINKEDWITHECR: the cost title when the order is linked, the
    ''' flat title otherwise; setTitle makes the same choice for the window.
    ''' </summary>
    Public Overrides Function getTitleHeader() As String
        If m_eo.CMD.ISLINKEDWITHECR Then
            Return GetLocalStr("Title_ExcFourCost_Print")
        Else
            Return GetLocalStr("Title_ExcFourFlat_Print")
        End If
    End Function
#Region "Fonctions Front"
    Public ReadOnly Property EO() As CExcFour
        Get
            Return m_eo
        End Get
    End Property
    ''' <summary>
    ''' Reading this property is not passive: it first copies the forwarder and the delivery and
    ''' repair addresses from their controls into m_eo, then reports a change in m_eo or in any of
    ''' the three controls.
    ''' </summary>
    Public Overrides ReadOnly Property Modified() As Boolean
        Get
            If UsR_Transitaire1 IsNot Nothing Then m_eo.Transitaire = UsR_Transitaire1.getTransitaire()
            If UsR_DeliveryAddress1 IsNot Nothing Then m_eo.AddressDelivery = UsR_DeliveryAddress1.getSelectedAddressDTS()
            If UsR_RepairAddress1 IsNot Nothing Then m_eo.AddressRepair = UsR_RepairAddress1.getSelectedAddressDTS()

            Return m_eo.isModified Or UsR_Transitaire1.isModified OrElse UsR_DeliveryAddress1.isModified OrElse UsR_RepairAddress1.isModified
        End Get
    End Property
    Protected Overrides Sub updateDescriptors()
        UsR_Contact1.updatePrefSpread()
        If Not m_gbRfDn Is Nothing Then m_gbRfDn.updateDescriptor()
    End Sub
    ''' <summary>
    ''' Most lists share DonneesStandard as their source; incoterms use their own table, sorted by
    ''' libelle ascending. ResetBindings(False) refreshes the shown values without reloading the
    ''' schema.
    ''' </summary>
    Private Sub Bind()

        Bind_DeviseV.DataSource = DonneesStandard
        Bind_Condition.DataSource = DonneesStandard
        Bind_ReceivingCondition.DataSource = DonneesStandard
        Bind_Incoterms.DataSource = DonneesStandard.Incoterms
        Bind_Incoterms.Sort = "libelle asc"
        Bind_PriorityLevel.DataSource = DonneesStandard
        Bind_Currency.DataSource = DonneesStandard

        Bind_testSit.DataSource = DonneesStandard.Depots
        Bind_cmd.DataSource = m_eo.CMD.Table
        Bind_cmd.ResetBindings(False)

        Bind_RepairType.DataSource = DonneesStandard.RepairTypes
        Bind_RepairType.ResetBindings(False)

        TBX_STATUS.ReadOnly = True
        TBX_VALIDATEDBY.ReadOnly = True


        Bind_TVA.DataSource = DonneesStandard


        Bind_Line.ResetBindings(False)


    End Sub

#End Region

#Region "Fonctions Privées"
    ''' <summary>
    ''' initDocument registers this as the vendor control's callback, and CreateEO_FromDoc also
    ''' calls it directly. The vendor id goes to both the order and m_calcul.
    ''' </summary>
    Private Sub vendorChanged(ByVal idTiers As Integer)
        m_eo.CMD.IDTIERS_FOUR = idTiers

        m_calcul.IdClient = idTiers

        ' Addresses are reset from the site and the vendor only while creating, so an opened
        ' document keeps its saved addresses.
        If Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION Then
            UsR_InvoiceAddress1.setByTiers(m_eo.CMD.IDSITE)
            UsR_RepairAddress1.setByTiers(m_eo.CMD.IDTIERS_FOUR)
            updateDeliveryAddress()
        End If

        updateDeviseFour()
        setTitle()
        ' Ends the wait state once the vendor-dependent updates are done.
        FinAttente(False)
    End Sub
    Private Sub updateDeviseFour()

        ' A vendor currency above zero locks the combo to that currency. Otherwise the default
        ' currency is selected and the combo stays editable. IDDEVISE is read back from the combo,
        ' so it holds the value the combo accepted.
        Dim idDevise As Integer = webCustomer.getDeviseTiers(m_eo.CMD.IDTIERS_FOUR)
        If idDevise > 0 Then
            CBX_CURRENCY.Enabled = False
            CBX_CURRENCY.SelectedValue = idDevise
            m_eo.CMD.IDDEVISE = CBX_CURRENCY.SelectedValue
        Else
            idDevise = GetIDDeviseDefaut()
            CBX_CURRENCY.SelectedValue = idDevise
            m_eo.CMD.IDDEVISE = CBX_CURRENCY.SelectedValue
        End If

        updateLabelsDevises()

    End Sub
    ''' <summary>
    ''' The four labels mirror the combo text, so this must run after any currency change.
    ''' </summary>
    Private Sub updateLabelsDevises()
        lbl_Devise1.Text = CBX_CURRENCY.Text
        lbl_Devise2.Text = CBX_CURRENCY.Text
        lbl_Devise3.Text = CBX_CURRENCY.Text
        lbl_devise4.Text = CBX_CURRENCY.Text

    End Sub
    Private Sub setTitle()

        Dim title As String

        If m_eo.CMD.ISLINKEDWITHECR Then
            title = GetLocalStr("Title_ExcFourCost")
        Else
            title = GetLocalStr("Title_ExcFourFlat")
        End If
        ' With NUMDOC "E100" and vendor text "V1", the title becomes the localized title followed
        ' by " -- E100 - V1".
        If Not m_eo.CMD.IsNUMDOCNull Then title &= " -- " & m_eo.CMD.NUMDOC
        If TBT_Vendor.Text <> "" Then title &= " - " & TBT_Vendor.Text

        Me.Text = title

    End Sub
    ''' <summary>
    ''' The line and header sources are set before Bind, which then attaches the lookup lists. The
    ''' vendor control gets its callback first, then the order's current vendor.
    ''' </summary>
    Private Sub initDocument()

        If m_eo.Ligne IsNot Nothing Then
            Bind_Line.DataSource = m_eo.Line.Table
        End If
        Bind_cmd.DataSource = m_eo.CMD.Table

        Bind_Line.ResetBindings(False)
        Bind_cmd.ResetBindings(False)

        Bind()

        TBT_Vendor.initControl(AddressOf vendorChanged, True, Nothing)
        TBT_Vendor.initIdTiers(m_eo.CMD.IDTIERS_FOUR)

        CBX_SITE.Enabled = False

    End Sub
#End Region

#Region "Fonctions Publiques"
    ''' <summary>
    ''' Entry point for building from a client exchange: it sets creation mode and loads m_eo before
    ''' any form setup reads it.
    ''' </summary>
    Public Overloads Sub CreateEO_FromExcClient(ByVal idExc As Integer)

        ModeOuverture = SPM_Core.Module1.ModeOuverture.CREATION

        m_eo = SPM_Core.Module1.rs_ExchangeFour.getEOFromExc(idExc)

        CreateEO_FromDoc()

    End Sub

    ''' <summary>
    ''' Order matters here. The combos and the currency binding context must exist before
    ''' vendorChanged calls updateDeviseFour. The dates must be set before initDocument binds the
    ''' pickers.
    ''' </summary>
    Private Sub CreateEO_FromDoc()

        bindCombos()
        ' Mono fills the currency combo only once it is given the binding context: updateDeviseFour reads it below.
        CBX_CURRENCY.BindingContext = BindingContext

        TBX_NUMBER.Text = m_eo.CMD.NUMDOC

        ' The new document is stamped with the logged-in user's id and full name.
        m_eo.CMD.IDUSER_DOC = Module1.User.IDUser
        m_eo.CMD.user_doc = Module1.User.Prenom & " " & Module1.User.Nom

        TBX_USER.Text = m_eo.CMD.user_doc
        ' The date pickers and the acknowledgement box are bound to these columns: a new order starts on
        ' today, not acknowledged, as Mono's binding throws on an empty date or box.
        With m_eo.CMD
            .DATECMD = Date.Today : .DATELIMITE = Date.Today : .DATEECHEANCE = Date.Today : .ACKRECEIVED = False
        End With

        initDocument()

        initStatut(m_eo.CMD.IDSTATUT)
        enableCartoucheCentral(True)
        vendorChanged(m_eo.CMD.IDTIERS_FOUR)

        Bind_Site.ResetBindings(False)
        updateOutlet(False)

        setTitle()

        ' Once created, the vendor and site are locked, and the button to view the exchange is
        ' enabled.
        TBT_Vendor.ReadOnly = True
        CBX_SITE.Enabled = False
        btn_viewEXC.Enabled = True

        initChkDS()

        PRIXUNITATextBox.ReadOnly = False

        Me.setCertifs()


    End Sub

#End Region


End Class
