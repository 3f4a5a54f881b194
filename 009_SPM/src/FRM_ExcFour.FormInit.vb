' Initialises the FRM_ExcFour form. It fills the order header (m_eo.CMD) and its line with
' defaults, binds the form's binding sources to the shared standard data and to the order tables,
' and sets which controls can be edited in each open mode. Most steps write to m_eo.CMD and then
' call m_eo.Dataset.AcceptChanges, so that defaults set while loading count as the saved baseline
' and not as user edits. Several helpers read values set earlier. initdocnumber and initUserDoc
' read the site selected in CBX_SITE. updateOutlet and updateDeliveryAddress read IDSITE, so the
' site must be set before they run.
Imports VB = Microsoft.VisualBasic
Imports System.Windows
Imports SPM_Core
Imports TalvoVia
Imports AMS_DBTools
Imports FarPoint.Win.Spread
Imports fctspread = FarPoint.Win.Spread.FpSpread
Imports sheetview = FarPoint.Win.Spread.SheetView
Imports PeldeRex
Imports WelreRex
Imports System.io
Imports System.IO.Path
Imports SPM_Core.Module1
Imports TalvoVia.CStatutManager


Partial Public Class FRM_ExcFour
    Inherits CDocMDI

#Region "Variables"
    '##ModelId=4C5AE96E0119
    '##ModelId=4C5D300B033F
    '##ModelId=4C9A00E6037A
#End Region


#Region "Init Formulaire"

    '##ModelId=4C5AE96F00A4
    Private Sub enableCartoucheCentral(ByVal enabled As Boolean)
        ' Labels are skipped so that only input controls in both panels of SplitContainer2 are
        ' switched on or off.
        Dim ctrl As Control
        For Each ctrl In SplitContainer2.Panel1.Controls
            If TypeOf ctrl IsNot Label Then
                ctrl.Enabled = enabled
            End If
        Next
        For Each ctrl In SplitContainer2.Panel2.Controls
            If TypeOf ctrl IsNot Label Then
                ctrl.Enabled = enabled
            End If
        Next

        ' btn_choosepn is turned on after the loops, so it stays usable even when everything else
        ' is switched off, as in creation mode with no line.
        btn_choosepn.Enabled = True
    End Sub

    '##ModelId=4C7008460386
    Private Sub updateDeliveryAddress()
        ' When the checkbox is ticked, the address comes from the customer order; otherwise it
        ' comes from the site's tiers.
        If Me.chk_DSToCustomer.Checked Then
            'on cherche la commande client qui a donne lieu a cette BD
            DebutAttente()
            Dim idcommandeclient As Integer
            ' Reads the customer tiers from the first row and first column of the originating
            ' customer order.
            idcommandeclient = webfreerequest.ExecuteRequest("select idtiers_customer from exc_cmdclient where id = " & m_eo.CMD.IDEXC_CMDCLIENT).Tables(0).Rows(0).Item(0)

            ' A header with no ID yet uses the supplier tiers; a saved header uses its own ID plus
            ' the customer tiers found above.
            If m_eo.CMD.IsIDNull Then
                UsR_DeliveryAddress1.setByTiers(m_eo.CMD.IDTIERS_FOUR)
            Else
                UsR_DeliveryAddress1.setByCommande(m_eo.CMD.ID, idcommandeclient)
            End If
            ' Ends the wait display started by DebutAttente in this branch.
            FinAttente(False)
        Else
            UsR_DeliveryAddress1.setByTiers(m_eo.CMD.IDSITE)
        End If
    End Sub
    Private Sub updateOutlet(Optional ByVal force As Boolean = False)
        ' Does nothing while the document is loading, unless force is True.
        If Doc.ChargementEnCours And Not force Then Exit Sub

        If Not m_eo.Ligne Is Nothing Then
            Try
                If Not m_eo.CMD.IsIDSITENull Then
                    bind_testSit.Filter = "idTiers_Site = " & m_eo.CMD.IDSITE
                End If

                ' The site's default depot becomes both the line's receiving depot and the combo's
                ' selection; any exception is swallowed, which leaves the earlier values in place.
                m_eo.Line.IDDEPOTRECE = CCacheSimple.getInstance(RSCache.TypeCacheSimple.Depot, False).getDepotDefautId(m_eo.CMD.IDSITE)
                cbx_store.SelectedValue = m_eo.Line.IDDEPOTRECE
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub loadSites()
        bind_site.DataSource = rs_RepairReq.getListeSites(User.IDUser)
        m_eo.Dataset.AcceptChanges()
    End Sub
    '##ModelId=4C5AE96F00E6
    Private Sub initdocnumber()

        ' Creation draws a new number from the selected site's format; the other modes only show
        ' the stored number and lock BTN_NUMBER.
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            Dim ds As DataSet = webDocType.getFormatSubTypeDoc("ORD", "BD_ExchangeOrder", CbX_SITE.SelectedValue)
            ' When the site has no number format, any previous number is cleared and nothing is
            ' drawn.
            If ds.Tables(0).Rows.Count = 0 Then
                TBX_NUMBER.Text = ""
                m_eo.CMD.SetNUMDOCNull()
                Exit Sub
            End If

            ' Only the first format row is used if the site has more than one.
            m_eo.CMD.IDFORMAT = CInt(ds.Tables(0).Rows(0).Item("IDFORMAT"))
            TBX_NUMBER.Text = webDocType.getNextDocNumber(m_eo.CMD.IDFORMAT, False)
            m_eo.CMD.NUMDOC = TBX_NUMBER.Text
        Else
            If Not m_eo.CMD.IsNUMDOCNull Then
                TBX_NUMBER.Text = m_eo.CMD.NUMDOC
            End If
            Me.BTN_NUMBER.Enabled = False
        End If
        ' Commits the number, so it does not count as a pending change.
        m_eo.Dataset.AcceptChanges()
    End Sub
    '##ModelId=4C5AF75B005A
    Private Sub initDtp()
        ' All four pickers use the spreadsheet's user-defined date format, so dates look the same
        ' as in the grids.
        DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_DeadLine.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_DUEDATE.CustomFormat = DateTimeCell.UserDefinedFormat
        dtp_exchangeRateDate.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub
    '##ModelId=4C7D0C390015
    Private Sub initUserDoc()
        ' Only a header with no site yet, that is a new document, takes the combo's site and the
        ' current user as creator; an existing document keeps its own.
        If m_eo.CMD.IsIDSITENull Then
            'site
            m_eo.CMD.IDSITE = CInt(CBX_SITE.SelectedValue)

            'user createur de la fiche
            m_eo.CMD.IDUSER_DOC = User.IDUser
            m_eo.CMD.user_doc = User.Prenom + " " + User.Nom
            TBX_USER.Text = m_eo.CMD.user_doc
        End If
        m_eo.Dataset.AcceptChanges()

        setTitle()
    End Sub
    '##ModelId=4CA0CCE501B4
    Private Sub initValidator()
        ' Registers the four amount boxes with the validator, each with the same argument 2.
        m_validator.add(PRIXUNITATextBox, 2)
        m_validator.add(tbx_Total, 2)
        m_validator.add(tbx_TotalTva, 2)
        m_validator.add(tbx_Tva, 2)
    End Sub


    Private Sub initCartouche()
        With m_eo.CMD
            'on souhaite avoir une date si elle n'existe pas encore
            If .IsDATECMDNull Then .DATECMD = DTP_DATE.Value

            'et aussi une devise
            If .IsIDDEVISENull Then .IDDEVISE = GetIDDeviseDefaut()

            'on souhaite avoir une critiquite
            If .IsIDCRITICITENull Then .IDCRITICITE = CBX_PRIORITYLEVEL.SelectedValue

        End With
        ' EndEdit pushes any pending control edit into the row before AcceptChanges; ResetBindings
        ' then shows the new defaults in the controls.
        Bind_cmd.EndEdit()

        m_eo.Dataset.AcceptChanges()
        Bind_cmd.ResetBindings(False)
        Me.updateLabelsDevises()
    End Sub
    '##ModelId=4CA2028000E3
    Private Sub bindCombos()

        Bind_Condition.DataSource = DonneesStandard
        bind_ReceivingCondition.DataSource = DonneesStandard
        bind_PriorityLevel.DataSource = DonneesStandard
        BIND_DEVISEV.DataSource = DonneesStandard
        BIND_Currency.DataSource = DonneesStandard
        ' Incoterms is bound to its own table and sorted by libelle; the other sources get the
        ' whole DonneesStandard dataset.
        Bind_Incoterms.DataSource = DonneesStandard.Incoterms
        Bind_Incoterms.Sort = "libelle asc"

        Bind_TVA.DataSource = DonneesStandard

    End Sub
    '##ModelId=4CA2028000F5
    Private Sub bindDoc()
        ' Bind_Line gets a table only when a line exists, but both sources are refreshed either
        ' way.
        Bind_cmd.DataSource = m_eo.CMD.Table
        If Not m_eo.Ligne Is Nothing Then
            Bind_Line.DataSource = m_eo.Line.Table
        End If
        Bind_Line.ResetBindings(False)
        Bind_cmd.ResetBindings(False)
        BIND_PriorityLevel.ResetBindings(False)
    End Sub
    '##ModelId=4CA20280011F
    Private Sub initCalculPrix()
        Bind_Calcul.DataSource = m_calcul

        ' The fee manager and customer are set before loading ends and the quantity is set to 1.
        m_calcul.setFransManager(m_eo.FraisManager)

        If Not m_eo.CMD.IsIDTIERS_FOURNull Then
            m_calcul.idClient = m_eo.CMD.IDTIERS_FOUR
        End If
        m_calcul.setChargementEnCours(False)
        m_calcul.Qty = 1

        'reafficher les frais
        setFrais()
    End Sub

#End Region


#Region "Methodes Privees"


    '##ModelId=4C5AE9BB0186
    Protected Overrides Sub InitModeOuverture()
        ' Consultation locks every field, then turns back on only the button that the current
        ' status allows.
        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.Consultation
                InhibeRecursifChamps(Me, False)
                CBX_SITE.Enabled = False
                If m_eo.CMD.IDSTATUT = Statut.EO.EnAttenteExpedition Then
                    btn_createDN.Enabled = True
                End If
                If m_eo.CMD.IDSTATUT = Statut.EO.EN_COURS Then
                    'donner la possibilite de faire un RF
                    btn_createRF.Enabled = True
                End If

            Case SPM_Core.Module1.ModeOuverture.Creation
                If m_eo.Ligne Is Nothing Then
                    enableCartoucheCentral(False)
                End If

                ' A new line gets the default receiving condition from the constants manager.
                m_eo.Line.IDCONDRECEIVING = CConstantesManager.getInstance.ExcFour_idDefaultReceivingCond

            Case SPM_Core.Module1.ModeOuverture.Modification
                CBX_SITE.Enabled = False

            Case Else
                ' Any other open mode stops the form with an exception.
                Throw New Exception("FRM_RepairOrder.InitModeOuverture : type d'ouverture non géré")

        End Select
    End Sub
    '##ModelId=4C702903025C
    Private Sub setFrais()
        If Not m_eo.FraisManager Is Nothing Then
            tbx_frais.Frais = m_eo.FraisManager.Frais
            ' The fee manager is given to tbx_frais only once; later calls only refresh the fee
            ' values.
            If tbx_frais.FraisManager Is Nothing Then
                tbx_frais.FraisManager = m_eo.FraisManager
            End If
        End If
    End Sub
#End Region


End Class
