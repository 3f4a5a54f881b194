''' <summary>
''' A user control that edits the forwarding agent record of a document, bound through
''' Bind_Transitaire to a DTS_rep_transitaireCmdClient dataset. SetByCommande loads the record of an
''' existing document from a service chosen by Type, and SetByTiers loads a third party's default
''' forwarder; both fill the forwarder combo, select the row's forwarder and then load that
''' forwarder's accounts through initCompte. The flag m_chargement makes the combo handlers return
''' early while code sets values, so programmatic selections neither reload defaults nor overwrite
''' COMPTE. getTransitaire hands back the whole dataset after the user switched forwarder, otherwise
''' only its changed rows. Type must be set before SetByCommande.
''' </summary>
Public Class USR_Transitaire

    ''' <summary>
    ''' Third party whose accounts are listed; SetByTiers returns at once when called again with the
    ''' same id, so no reload happens.
    ''' </summary>
    Private m_idTiers As Integer
    Private m_isLoaded As Boolean
    ''' <summary>
    ''' Set when the user picks another forwarder, which makes getTransitaire return the full
    ''' dataset; only reinitModified clears it.
    ''' </summary>
    Private m_isModified As Boolean
    Private m_type As FRM_DocListe.ETypeNewList
    ''' <summary>
    ''' True while code fills or selects combos; set in the constructor and cleared in Load so
    ''' events raised during designer setup are ignored.
    ''' </summary>
    Private m_chargement As Boolean

    Public Property Type() As FRM_DocListe.ETypeNewList
        Get
            Return m_type
        End Get
        Set(ByVal value As FRM_DocListe.ETypeNewList)
            m_type = value
        End Set
    End Property

    Sub New()
        m_chargement = True
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub
    Private Sub initCombos()
        Dim infos As DataSet

        infos = webForwardAgent.getListeCombo

        With CBX_FORWARDING_AGENT_NAME
            .DisplayMember = "Libelle"

            .ValueMember = "ID"

            ' Copy binds the combo to a separate table rather than the one returned by the
            ' service.
            .DataSource = FillStructureCombo("IDTIERS", "NOM", infos.Tables(0).Copy)
            ' The site button treats index 0, the blank item, as no forwarder chosen.
            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Loads only once: when already loaded, the call just resets m_chargement. An unsupported Type
    ''' throws before m_isLoaded is set.
    ''' </summary>
    Public Sub SetByCommande(ByVal idCmd As Integer, ByVal idtiers As Integer)

        m_chargement = True
        If Not isLoaded() Then
            DebutAttente()
            initCombos()
            Select Case Type
                Case FRM_DocListe.ETypeNewList.CommandeClient
                    Bind_Transitaire.DataSource = rs_RepairCmdFour.getInfosTransitaire(idCmd)

                Case FRM_DocListe.ETypeNewList.Requisition
                    Bind_Transitaire.DataSource = rs_RepairReq.getInfosTransitaire(idCmd)


                Case FRM_DocListe.ETypeNewList.ExchangeClient
                    Bind_Transitaire.DataSource = rs_ExchangeClient.getInfosTransitaire(idCmd)


                Case FRM_DocListe.ETypeNewList.ExchangeFour
                    Bind_Transitaire.DataSource = rs_ExchangeFour.getInfosTransitaire(idCmd)

                Case Else
                    Throw New Exception("USR_InvoiceAddress : SetByCommande : type '" & Type.ToString & "' non géré.")
            End Select
            ' The cast assumes all four services return rows of TBL_REP_INFOSTRANSITAIRECMDCLIENT;
            ' with m_chargement True this selection does not trigger a reload of defaults.
            If Not Bind_Transitaire.Current Is Nothing Then
                CBX_FORWARDING_AGENT_NAME.SelectedValue = CType(CType(Bind_Transitaire.Current, Data.DataRowView).Row, TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow).IDTIERS_TRANSITAIRE

            End If
            ' Must precede initCompte, which queries accounts by this third party and the
            ' forwarder just selected.
            m_idTiers = idtiers
            initCompte()
            ' Runs after the account list exists, so the stored account text can be matched
            ' against it.
            addManualAccountIfExist()
            m_isLoaded = True
            ' Marks the loaded rows unchanged so getTransitaire's GetChanges reports only edits
            ' made afterwards.
            acceptChanges()
            FinAttente(False)
        End If
        m_chargement = False
    End Sub
    ''' <summary>
    ''' The row stores the account as text, which may not belong to the known accounts. A match by
    ''' label selects that account; otherwise a row with idcompte -2 is appended and selected so the
    ''' stored text still shows.
    ''' </summary>
    Private Sub addManualAccountIfExist()
        If Bind_Transitaire.Current Is Nothing Then Return
        Dim cpt As TalvoVia.DTS_rep_transitaireCmdClient.COMPTEDataTable = CBX_FORWARDING_AGENT_ACCOUNT.DataSource
        Dim row As TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow = CType(CType(Bind_Transitaire.Current, Data.DataRowView).Row, TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow)
        If row.IsCOMPTENull Then Return

        Dim newrow As TalvoVia.DTS_rep_transitaireCmdClient.COMPTERow

        ' Quotes are doubled for the Select expression, e.g. O'Neil becomes 'O''Neil'.
        Dim rows() As TalvoVia.DTS_rep_transitaireCmdClient.COMPTERow = CType(cpt.Select("libelle = '" & row.COMPTE.Replace("'", "''") & "'"), TalvoVia.DTS_rep_transitaireCmdClient.COMPTERow())

        ' A nonzero length counts as True; with duplicate labels the first match wins.
        If rows.Length Then
            CBX_FORWARDING_AGENT_ACCOUNT.SelectedValue = rows(0).idcompte
        Else
            newrow = cpt.NewCOMPTERow
            newrow.idcompte = -2
            newrow.libelle = row.COMPTE
            cpt.AddCOMPTERow(newrow)
            CBX_FORWARDING_AGENT_ACCOUNT.SelectedValue = -2
        End If

    End Sub
    Public Sub acceptChanges()
        If TypeOf Bind_Transitaire.DataSource Is TalvoVia.DTS_rep_transitaireCmdClient Then
            CType(Bind_Transitaire.DataSource, TalvoVia.DTS_rep_transitaireCmdClient).AcceptChanges()
        End If
    End Sub
    ''' <summary>
    ''' Replaces the account list on each call, so a -2 row added earlier is dropped. It ends with
    ''' m_chargement False whatever it was before, so selections made later by the caller reach the
    ''' account handlers.
    ''' </summary>
    Private Sub initCompte()
        Dim dt As TalvoVia.DTS_rep_transitaireCmdClient.COMPTEDataTable
        dt = rs_ForwardAgent.getInfosCompte(m_idTiers, CBX_FORWARDING_AGENT_NAME.SelectedValue)
        CBX_FORWARDING_AGENT_ACCOUNT.DataSource = dt
        CBX_FORWARDING_AGENT_ACCOUNT.ValueMember = "IDCOMPTE"
        CBX_FORWARDING_AGENT_ACCOUNT.DisplayMember = "LIBELLE"

        m_chargement = True
        ' The first account is preselected; an empty list clears the text instead.
        If dt.Rows.Count > 0 Then
            CBX_FORWARDING_AGENT_ACCOUNT.SelectedValue = dt.Rows(0).Item("idcompte")
        Else
            CBX_FORWARDING_AGENT_ACCOUNT.Text = Nothing
        End If
        m_chargement = False
    End Sub

    ''' <summary>
    ''' Loads the default forwarder of a third party into a fresh dataset.
    ''' </summary>
    Public Sub SetByTiers(ByVal idTiers As Integer)
        If m_idTiers = idTiers Then Return

        Dim dts As TalvoVia.DTS_rep_transitaireCmdClient

        Dim row As TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow

        m_idTiers = idTiers

        m_chargement = True
        DebutAttente()
        initCombos()
        dts = rs_ForwardAgent.getDefautInfosAsDts_Transitaire(idTiers)
        Bind_Transitaire.DataSource = dts
        If Not Bind_Transitaire.Current Is Nothing Then
            CBX_FORWARDING_AGENT_NAME.SelectedValue = CType(CType(Bind_Transitaire.Current, Data.DataRowView).Row, TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow).IDTIERS_TRANSITAIRE
            ' Accounts depend on the forwarder selected just above.
            initCompte()
            CBX_FORWARDING_AGENT_NAME.SelectedValue = CType(CType(Bind_Transitaire.Current, Data.DataRowView).Row, TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow).IDTIERS_TRANSITAIRE
            ' SetAdded marks the default rows as new, so GetChanges returns them and they are
            ' saved though nothing was typed; SetAdded requires each row to be Unchanged.
            For Each row In CType(Bind_Transitaire.DataSource, TalvoVia.DTS_rep_transitaireCmdClient).TBL_REP_INFOSTRANSITAIRECMDCLIENT.Rows
                row.SetAdded()
            Next

            ' Refreshes the bound controls after the row states changed.
            Bind_Transitaire.ResetBindings(False)
        End If
        FinAttente(False)
        m_isLoaded = True
        m_chargement = False
    End Sub

    Public Function getTransitaire() As TalvoVia.DTS_rep_transitaireCmdClient
        ' Commits a pending edit so its values are included.
        Bind_Transitaire.EndEdit()
        If Not TypeOf Bind_Transitaire.DataSource Is TalvoVia.DTS_rep_transitaireCmdClient Then
            ' Nothing when no dataset was ever bound.
            Return Nothing
        End If
        If m_isModified Then
            Return CType(Bind_Transitaire.DataSource, TalvoVia.DTS_rep_transitaireCmdClient)
        End If
        ' GetChanges yields Nothing when no row changed, so callers get Nothing for untouched
        ' data.
        Return CType(CType(Bind_Transitaire.DataSource, TalvoVia.DTS_rep_transitaireCmdClient).GetChanges, TalvoVia.DTS_rep_transitaireCmdClient)
    End Function

    Public Function isLoaded() As Boolean
        Return m_isLoaded
    End Function

    Public Function isModified() As Boolean
        Return m_isModified
    End Function
    Public Sub reinitModified()
        m_isModified = False
    End Sub

    Private Sub USR_Transitaire_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_chargement = False
    End Sub

    ''' <summary>
    ''' A user choice replaces the dataset with the new forwarder's defaults for this third party;
    ''' EndEdit first commits pending edits to the old source. The new rows carry no change tracking
    ''' against the old ones, hence m_isModified.
    ''' </summary>
    Private Sub CBX_FORWARDING_AGENT_NAME_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_FORWARDING_AGENT_NAME.SelectedIndexChanged
        If m_chargement Then Return
        Dim dts As TalvoVia.DTS_rep_transitaireCmdClient
        Bind_Transitaire.EndEdit()
        If CBX_FORWARDING_AGENT_NAME.SelectedValue Is Nothing Then Return

        DebutAttente()
        dts = rs_ForwardAgent.getDefautInfosWhenCbxCustChange(CBX_FORWARDING_AGENT_NAME.SelectedValue, m_idTiers)
        Bind_Transitaire.DataSource = dts
        m_isModified = True
        initCompte()
        FinAttente(False)
    End Sub

    Private Sub CBX_FORWARDING_AGENT_NAME_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_FORWARDING_AGENT_NAME.SelectedValueChanged

    End Sub

    Private Sub CBX_FORWARDING_AGENT_NAME_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_FORWARDING_AGENT_NAME.SelectionChangeCommitted

    End Sub

    ''' <summary>
    ''' Opens the chosen forwarder's site list; its Closing handler copies the picked site into the
    ''' current row.
    ''' </summary>
    Private Sub BTN_FORWARDING_AGENT_SITE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_FORWARDING_AGENT_SITE.Click
        If CBX_FORWARDING_AGENT_NAME.SelectedIndex > 0 Then
            Dim w As FRM_Liste
            Dim infoTiers As FRM_Liste.ListeCoordTiers
            infoTiers.IDTiers = CBX_FORWARDING_AGENT_NAME.SelectedValue
            w = New FRM_Liste(infoTiers, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
            w.MdiParent = m_MDI
            w.FenetreParent = Me.ParentForm
            AddHandler w.Closing, AddressOf FRM_LISTE_FORWARDINGAGENT_SITE_Closing
            w.Open()
        Else
            MessageBox.Show(ressource.GetString("Error_SelectForwardingAgent"), ressource.GetString("Title_Requisition"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Nothing selected leaves the row untouched; with several IDs only the first is used.
    ''' </summary>
    Private Sub FRM_LISTE_FORWARDINGAGENT_SITE_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim Reponse As System.Collections.ArrayList = CType(sender, FRM_Liste).GetSelectedID
        Dim adresse As TalvoVia.Third.CCoordonnees

        If Not Reponse Is Nothing Then

            DebutAttente()
            Try
                adresse = webCoord.getInfo(CType(Reponse(0), Integer))

                ' Overwrites every address field of the current row, including the forwarder id,
                ' and assumes a current row exists.
                With CType(CType(Bind_Transitaire.Current, Data.DataRowView).Row, TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow)
                    .ADRESSE1 = adresse.Adresse1
                    .ADRESSE2 = adresse.Adresse2
                    .ADRESSE3 = adresse.Adresse3
                    .ETAT = adresse.Etat
                    .FAX = adresse.Fax
                    .IDPAYS = adresse.IDPays
                    .IDTIERS_TRANSITAIRE = adresse.IDTiers
                    .MAIL = adresse.Mail
                    .NOMSITE = adresse.NomSite
                    .TEL = adresse.Tel
                    .VILLE = adresse.Ville
                    .ZC = adresse.ZC
                    ' An empty site name is replaced by the localized main-site label.
                    If adresse.NomSite = "" Then
                        .NOMSITE = ressource.GetString("Various_MainSite")
                    End If
                End With
            Catch ex As Exception
                Dim err As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                err.ShowDialog()
                err.Dispose()
            End Try

            ' Runs even after an error, so fields set before the failure are shown.
            Bind_Transitaire.ResetBindings(False)
            FinAttente(False)
        End If
    End Sub

    ''' <summary>
    ''' Copies the displayed label, not the id, because COMPTE holds text that
    ''' addManualAccountIfExist matches back on the next load.
    ''' </summary>
    Private Sub CBX_FORWARDING_AGENT_ACCOUNT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_FORWARDING_AGENT_ACCOUNT.SelectedIndexChanged
        If Bind_Transitaire.Current Is Nothing Then Return
        If m_chargement Then Return
        Dim row As TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow = CType(CType(Bind_Transitaire.Current, Data.DataRowView).Row, TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow)
        row.COMPTE = CBX_FORWARDING_AGENT_ACCOUNT.Text
    End Sub

    Private Sub CBX_FORWARDING_AGENT_ACCOUNT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_FORWARDING_AGENT_ACCOUNT.TextChanged

    End Sub

    ''' <summary>
    ''' TextUpdate fires on typing, so a free-text account also reaches COMPTE.
    ''' </summary>
    Private Sub CBX_FORWARDING_AGENT_ACCOUNT_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_FORWARDING_AGENT_ACCOUNT.TextUpdate
        If Bind_Transitaire.Current Is Nothing Then Return
        If m_chargement Then Return
        Dim row As TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow = CType(CType(Bind_Transitaire.Current, Data.DataRowView).Row, TalvoVia.DTS_rep_transitaireCmdClient.TBL_REP_INFOSTRANSITAIRECMDCLIENTRow)
        row.COMPTE = CBX_FORWARDING_AGENT_ACCOUNT.Text
    End Sub
End Class
