' Part of the customer invoice form: it copies edits from the payment grid and the form's controls
' into the shared Facture object, appends chosen standard comments to the note, switches the form
' between modes and fills the bank and account boxes for the selected site. Per-payment states in
' EtatsPaiements and the Changement flag record edits, and PCT_SAVE_Click only asks to save when
' Changement is set. The ChargementEnCours flag marks programmatic updates so the grid handler
' ignores them. MiseAJourClasseFacture must run before the invoice is saved, so the Facture object
' holds what the user sees.
Imports SPM_Core.Module1
Imports TalvoVia

Partial Public Class frm_customerInvoice
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Enumérations"

#End Region

#Region "Variables"


    ''' <summary>
    ''' One of the three conditions in setCompensationVisiblility; when it is False the compensation
    ''' fields stay hidden whatever value is passed in.
    ''' </summary>
    Private m_isElrivio As Boolean
#End Region

#Region "Contrôles"

#End Region

#Region "Méthodes"

#Region "Modifications grille"
    ''' <summary>
    ''' Même méthode que pour les paiements dans frm_customerinvoice_payment
    ''' </summary>
    Private Sub FPS_PAYMENT_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles FPS_PAYMENT_Sheet1.CellChanged
        ' Index is the payment's position in Facture.Paiements, read from the row's index column,
        ' so the link between a row and its payment does not depend on row order.
        Dim Index As Integer
        Dim Colonne As Integer

        ' Changes made while the grid is being filled are skipped, so loading data does not mark
        ' payments as changed.
        If Not ChargementEnCours Then
            Index = FPS_PAYMENT_Sheet1.Cells(e.Row, FPS_COL_CUSTOMERINVOICE_PAYMENT_INDEX).Value
            Colonne = e.Column

            ' Each branch compares the cell with the model first, so rewriting a cell with its
            ' current value leaves EtatsPaiements and Changement untouched.
            Select Case Colonne
                Case FPS_COL_CUSTOMERINVOICE_PAYMENT_DATE
                    'La date du paiement a été modifiée
                    If Facture.Paiements(Index).DatePaiement <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(Index).DatePaiement = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(Index) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_CUSTOMERINVOICE_PAYMENT_VALUE
                    'Le montant du paiement a été modifié
                    If Facture.Paiements(Index).Montant <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        ' Only an amount change calls CalculMontantPayeTTC, because it is the only
                        ' column that changes the paid total.
                        Facture.Paiements(Index).Montant = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(Index) = Etat.Change
                        CalculMontantPayeTTC()
                        Changement = True
                    End If
                Case FPS_COL_CUSTOMERINVOICE_PAYMENT_MODE
                    'Le mode de paiement a été modifié
                    If Facture.Paiements(Index).IDModePaiement <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(Index).IDModePaiement = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(Index) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_CUSTOMERINVOICE_PAYMENT_REFERENCE
                    'La référence du paiement a été modifiée
                    If Facture.Paiements(Index).Reference <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(Index).Reference = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(Index) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_CUSTOMERINVOICE_PAYMENT_BANK
                    'La banque a été modifiée.
                    If Facture.Paiements(Index).Banque <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(Index).Banque = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(Index) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_CUSTOMERINVOICE_PAYMENT_ACCOUNT
                    'Le numéro de compte a été modifié
                    If Facture.Paiements(Index).Compte <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(Index).Compte = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(Index) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_CUSTOMERINVOICE_PAYMENT_RATE
                    If Facture.Paiements(Index).Taux <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(Index).Taux = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(Index) = Etat.Change
                        Changement = True
                    End If
                Case FPS_COL_CUSTOMERINVOICE_PAYMENT_NOTE
                    'La note a été modifiée
                    If Facture.Paiements(Index).Remarque <> FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value Then
                        Facture.Paiements(Index).Remarque = FPS_PAYMENT_Sheet1.Cells(e.Row, e.Column).Value
                        EtatsPaiements(Index) = Etat.Change
                        Changement = True
                    End If
            End Select
        End If
    End Sub
#End Region

#Region "Changements de modes"

#End Region

#End Region

#Region "Evènements"
    ''' <summary>
    ''' Ajoute un commentaire en fin de texte
    ''' </summary>
    Private Sub CTXMNU_COMMENT_ADD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_COMMENT_ADD.Click
        ' Opens the standard comment list as an MDI child; the text is added later by
        ' FRM_LISTE_COMMENT_Closing when the list closes.
        Dim formNew As FRM_Liste
        Dim l_liste As New FRM_Liste.Liste With {.TypeListe = FRM_Liste.TypeListe.ListeCommentaire}
        formNew = New FRM_Liste(l_liste, True)
        formNew.MdiParent = Me.MdiParent
        formNew.FenetreParent = Me
        ' The handler is attached before Open so the selection is read whenever the list closes.
        AddHandler formNew.Closing, AddressOf FRM_LISTE_COMMENT_Closing
        ' The list is tracked in FenetresEnfants only if Open returns True.
        If formNew.Open Then
            FenetresEnfants.Add(formNew)
        End If
    End Sub

    Private Sub FRM_LISTE_COMMENT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim Commentaires As ArrayList
        Dim ErreurFrm As FRM_Erreur

        ' Each selected entry is indexed with (0) to get the comment ID passed to getCommentaire.
        Commentaires = CType(sender, FRM_Liste).GetSelectedID
        If Commentaires IsNot Nothing Then
            For i = 0 To Commentaires.Count - 1
                Try
                    ' Comments go on a new line when the note already has text. With note "A" and
                    ' comments B then C selected, the note becomes "A", "B", "C" on three lines.
                    If RTB_NOTE.Text <> "" Then
                        With RTB_NOTE
                            .Text &= vbNewLine & AjouteRetourLigne(webGeneralData.getCommentaire(Commentaires(i)(0)))
                        End With
                    Else
                        RTB_NOTE.Text = AjouteRetourLigne(webGeneralData.getCommentaire(Commentaires(i)(0)))
                    End If
                Catch ex As Exception
                    ErreurFrm = New FRM_Erreur(ressource.GetString("Error_GettingComment"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_CustomerInvoice"))
                    ErreurFrm.ShowDialog()
                    ErreurFrm.Dispose()
                End Try
            Next
        End If
    End Sub
#Region "Gestion de la taskbar"
    Private Sub PCT_VIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Switches this same form to viewing mode in place, then rebuilds the menus and the
        ' mode-dependent state.
        m_ModeOuverture = ModeOuverture.Visualisation
        InitMenus()
        InitModeOuverture()

    End Sub

    Private Sub PCT_MODIFY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same steps as PCT_VIEW_Click, but switches to modification mode.
        m_ModeOuverture = ModeOuverture.Modification
        InitMenus()
        InitModeOuverture()

    End Sub

    Private Sub PCT_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens a separate invoice window in creation mode with ID 0 and the same MDI parent. It
        ' is not added to FenetresEnfants.
        Dim FormNew As New frm_customerInvoice
        FormNew.Mode = ModeOuverture.Creation
        FormNew.IDFacture = 0
        FormNew.MdiParent = Me.MdiParent
        FormNew.Show()
    End Sub
    Private Sub PCT_SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ResultBox As DialogResult

        ' Nothing is asked when Changement is False. On Yes, EnregistreInvoice is called with
        ' True.
        If Changement Then
            ResultBox = MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Invoice"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If ResultBox = DialogResult.Yes Then
                'Enregistre
                EnregistreInvoice(True)
            End If
        End If
    End Sub
#End Region
    Private Sub afficheInfosBank()
        Dim b_chgtCours As Boolean

        ' The previous flag value is kept and restored on both exits, so a call made during a
        ' larger load does not end that load's ChargementEnCours early.
        b_chgtCours = ChargementEnCours
        ChargementEnCours = True
        'Charge la banque
        bindBank()
        ' With no bank info the lists are still rebound for the site, but the box texts keep their
        ' earlier values.
        If Facture.BankInfos Is Nothing Then
            ChargementEnCours = b_chgtCours
            Exit Sub
        End If
        ' Only the first bank row and the first account row are shown. The account box is only
        ' updated when a bank row exists.
        If Facture.BankInfos.Bank.TBL_BANK.Rows.Count > 0 Then
            If Not CType(Facture.BankInfos.Bank.TBL_BANK.Rows(0), DTS_Bank.TBL_BANKRow).IsBANKNull() Then
                cbx_bank.Text = CType(Facture.BankInfos.Bank.TBL_BANK.Rows(0), DTS_Bank.TBL_BANKRow).BANK
            Else
                cbx_bank.Text = ""
            End If
            If Facture.BankInfos.Account.TBL_BANK_ACCOUNT.Rows.Count > 0 AndAlso Not CType(Facture.BankInfos.Account.TBL_BANK_ACCOUNT.Rows(0), DTS_Bank_Account.TBL_BANK_ACCOUNTRow).IsNOMNull() Then
                cbx_account.Text = CType(Facture.BankInfos.Account.TBL_BANK_ACCOUNT.Rows(0), DTS_Bank_Account.TBL_BANK_ACCOUNTRow).NOM
            Else
                cbx_account.Text = ""
            End If
        End If
        ChargementEnCours = b_chgtCours
    End Sub
    ''' <summary>Charge les banques liées au site</summary>
    Private Sub bindBank()
        Dim l_banque As Third.CSite.CBankAndOutlet
        ' Banks and accounts come from the site currently selected in CBX_SITE, so this must be
        ' called again after the site changes.
        l_banque = webSite.getBankAndAccount(CBX_SITE.SelectedValue)
        Bind_Bank.DataSource = l_banque.Bank
        Bind_Account.DataSource = l_banque.Account
        ' Called after both data sources are set, so it works on the new lists.
        updateBankAccountFilter()
    End Sub

    Private Sub InitSafetyCaf()
        'Charge l'encours financier
        If Facture.IDTiers <> 0 Then
            m_InfosTauxConversion.SetIdClient(Facture.IDTiers)
        End If
    End Sub

    ''' <summary>
    ''' The value passed in is only an upper bound: the fields show only when m_isElrivio is set,
    ''' m_flagCN is not set and the invoice is for a distributor.
    ''' </summary>
    Private Sub setCompensationVisiblility(ByVal visibility As Boolean)
        If Not m_isElrivio Then visibility = False
        If m_flagCN Then visibility = False
        If Not Facture.IsDistributor Then visibility = False

        ' All five controls get the same final value, so they always show or hide together.
        lbl_compensation.Visible = visibility
        lbl_compensationmode.Visible = visibility
        lbl_compensationPercent.Visible = visibility
        tbx_coeffinvoice.Visible = visibility
        cbx_optioncalculinvoice.Visible = visibility
    End Sub

    Private Sub MiseAJourClasseFacture()

        ' Copies the header controls into Facture.
        Facture.Numero = TBX_NUMBER.Text
        Facture.Commentaire = RTB_NOTE.Text
        Facture.DateDebutEcheance = DTP_STARTINGDATE.Value
        Facture.DateEcheance = DTP_DATEOFPAYMENT.Value
        Facture.DateCaptured = DTP_DATE.Value
        Facture.Operateur = TBX_USER.Text
        Facture.ReferenceTiers = TBX_CUSTOMERREF.Text
        Facture.NRTVA = TBX_NRVAT.Text

        ' Currency and site become 0 only when nothing is selected (-1).
        If CBX_CURRENCY.SelectedIndex <> -1 Then
            Facture.IDDevise = CBX_CURRENCY.SelectedValue
        Else
            Facture.IDDevise = 0
        End If

        ' For payment mode, payment delay and VAT the first entry (index 0) is stored as 0, the
        ' same as no choice.
        If CBX_PAYMENTMODE.SelectedIndex <> 0 Then
            Facture.IDModePaiement = CBX_PAYMENTMODE.SelectedValue
        Else
            Facture.IDModePaiement = 0
        End If

        If CBX_DELAY_PAYMENT.SelectedIndex <> 0 Then
            Facture.IDDelaisPaiement = CBX_DELAY_PAYMENT.SelectedValue
        Else
            Facture.IDDelaisPaiement = 0
        End If

        If CBX_SITE.SelectedIndex <> -1 Then
            Facture.IDSite = CBX_SITE.SelectedValue
        Else
            Facture.IDSite = 0
        End If

        If CBX_VAT.SelectedIndex <> 0 Then
            Facture.IDTVA = CBX_VAT.SelectedValue
        Else
            Facture.IDTVA = 0
        End If

        ' The order array is rebuilt from the grid only when ChangementListeCommande is set;
        ' otherwise Facture keeps its existing orders.
        If ChangementListeCommande Then
            ' ReDim to RowCount - 1 gives one element per grid row; with no rows it becomes an
            ' empty array.
            ReDim Facture.m_InfosCommandes(FPS_ORDERS_Sheet1.RowCount - 1)
            Dim index As Integer = 0
            Dim oneCmd As SCommande
            For index = 0 To FPS_ORDERS_Sheet1.RowCount - 1
                oneCmd = New SCommande
                oneCmd.idCommande = FPS_ORDERS_Sheet1.Cells(index, FPS_COL_CUSTOMERINVOICE_ORDER_IDORDER).Value
                oneCmd.NumCommande = FPS_ORDERS_Sheet1.Cells(index, FPS_COL_CUSTOMERINVOICE_ORDER_NUMBER).Value
                oneCmd.RefClient = FPS_ORDERS_Sheet1.Cells(index, FPS_COL_CUSTOMERINVOICE_ORDER_CLIENTPO).Value
                ' Columns 3 and 4 are addressed by number, unlike the named order columns above,
                ' so changes to the grid's column order must keep them in place.
                oneCmd.idRep_CmdClient = FPS_ORDERS_Sheet1.Cells(index, 3).Value
                oneCmd.idExc_CmdClient = FPS_ORDERS_Sheet1.Cells(index, 4).Value
                Facture.m_InfosCommandes(index) = oneCmd
            Next
        End If
        updateCompensation()
        ' The option is stored as SelectedIndex + 1: the first entry gives 1, and no selection
        ' (-1) gives 0.
        Facture.m_ExchangeRateDateOption = CBX_OPTIONEXCHANGERATEDATE.SelectedIndex + 1
    End Sub

#End Region

End Class
