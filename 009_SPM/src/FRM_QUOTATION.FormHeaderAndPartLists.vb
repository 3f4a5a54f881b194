' Drives the quotation window's header and line entry: duplicate-window detection, document number
' reservation, tracking of unsaved edits, customer/contact/address selection and adding
' part-number lines to the grid. Picker windows are opened as MDI children, registered in
' FenetresEnfants when their Open returns True, and report back through Closing handlers that load
' the chosen records and redraw the tabs. ChargementEnCours is set while code fills controls, so
' change handlers skip SetChangement for programmatic updates. New lines are appended to the
' Quotation.Lignes array with ReDim Preserve, and then AfficheLignes is called from the old array
' length.
#Region " Imports "

Imports AMS.TOOLS
Imports SPM.CacheTools
Imports SPM.CConversionDevise
Imports TalvoVia
Imports TalvoVia.Third
Imports TalvoVia.CDevisClient
Imports TalvoVia.CLigneQuotation
Imports System.Drawing.Color

Imports FarPoint.Win.Spread
Imports System.ComponentModel
Imports FarPoint.Win
Imports SPM.CNumdocTool
Imports SPM.FRM_Liste.ListeCoordTiers
Imports SPM.Module1

#End Region

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_Document_InfosAble
    Implements I_MdiDocument

#Region "Declaration des variables"

#End Region

    ''' <summary>
    ''' Left empty, so activating the window triggers no refresh.
    ''' </summary>
    Private Sub FRM_QUOTATION_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

#Region "   General"

    Public Function open() As Boolean

        Dim frm As Form
        ' Scans sibling MDI children for another quotation window showing the same IDDevis, so the
        ' same quotation never gets two editors.
        For Each frm In Me.MdiParent.MdiChildren
            If TypeOf (frm) Is FRM_QUOTATION And frm IsNot Me Then
                Dim fen As FRM_QUOTATION = CType(frm, FRM_QUOTATION)
                If fen.Quotation.IDDevis = Me.Quotation.IDDevis Then
                    frm = Nothing
                    ' On a match this new instance is disposed before the existing window is
                    ' brought forward and restored if minimized, and Show is never reached.
                    Me.Dispose()
                    fen.Activate()
                    If fen.WindowState = FormWindowState.Minimized Then
                        fen.WindowState = FormWindowState.Normal
                    End If
                    Exit Function
                End If
            End If
        Next
        frm = Nothing
        Me.Show()
    End Function

    Private Sub FRM_QUOTATION_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Abort is set by the Closing handler when a child window or the user cancelled the close;
        ' the number release is then skipped, so the number stays with the document that remains
        ' open.
        If Me.DialogResult = Windows.Forms.DialogResult.Abort Then
            Exit Sub
        End If
        If m_numTools IsNot Nothing Then
            ' Hands the site, current number and opening mode to the numbering tool when the
            ' window really closes. The null check covers a window closed before InitDocNumber
            ' created the tool.
            m_numTools.onDocClose(CInt(CBX_SITE.SelectedValue), Quotation.Numero, ModeOuverture)
        End If
    End Sub

    ''' <param name="dontAnnule">if set to <c>true</c> doesn't cancel the current number and / or format.
    ''' Else : will try to cancel (if possible) current number and / or format.</param>
    Private Sub getNumdoc(Optional ByVal dontAnnule As Boolean = False)
        ' Passes the number now in the text box so the tool can release it unless dontAnnule is
        ' True, then writes the returned number into both the text box and the Quotation; the
        ' returned format ID goes only into the Quotation.
        Dim numResult As CNumdocTool.NumResult = m_numTools.getNumdoc( _
                CInt(CBX_SITE.SelectedValue), _
                TBX_NUMBER.Text, _
                dontAnnule)
        TBX_NUMBER.Text = numResult.Numdoc
        Quotation.IDFormat = numResult.IDFormat
        Quotation.Numero = numResult.Numdoc
    End Sub
    Private Sub updateCbxCurrency()
        ' Once a customer name is present the currency combo is locked; nothing here re-enables it
        ' when the customer is cleared.
        If TbxT_Customer.Text <> Nothing Then
            CBX_CURRENCY.Enabled = False
        End If
    End Sub


    Private Sub FRM_QUOTATION_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim win As Form
        ' Closes every child picker first; if any one ends with Abort, the quotation's own close
        ' is cancelled and marked Abort, so FormClosing skips the number release.
        For Each win In FenetresEnfants
            win.Activate()
            win.Close()
            If win.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        Next

        ' Ends any cell edit in progress in the part grid before Changement is tested, so that a
        ' pending edit is committed first.
        Me.FPS_PN.EditMode = False
        If Changement = True Then
            Me.DialogResult = Windows.Forms.DialogResult.No
            Dim Reponse As DialogResult
            Reponse = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_Quotation"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If Reponse = Windows.Forms.DialogResult.Yes Then
                ' Yes saves; a failed save cancels the close and marks it Abort. No leaves
                ' DialogResult at No and closes without saving, and Cancel keeps the window open.
                If Not EnregistreQuotation(False) Then e.Cancel = True : Me.DialogResult = Windows.Forms.DialogResult.Abort Else Me.DialogResult = Windows.Forms.DialogResult.Yes
            ElseIf Reponse = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Me.DialogResult = Windows.Forms.DialogResult.Abort
            End If
        End If

    End Sub

    Private Sub TAB_GENERALINFOS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TAB_GENERALINFOS.SelectedIndexChanged

        ' Loads each address or contact tab only on its first selection and only for a quotation
        ' that already has an ID; the DejaActive flags stop later visits from reloading over user
        ' edits.
        Select Case TAB_GENERALINFOS.SelectedTab.Name
            Case "TAB_CONTACT"
                If TABCONTACTDejaActive = False And Quotation.IDDevis <> 0 Then
                    AfficheInfosContact()
                    TABCONTACTDejaActive = True
                End If
            Case "TAB_INVOICING_ADDRESS"
                If TABINVOICINGDejaActive = False And Quotation.IDDevis <> 0 Then
                    AfficheInfosCoord("F"c, Nothing)
                    TABINVOICINGDejaActive = True
                End If
            Case "TAB_DELIVERY_ADDRESS"
                If TABDELIVERYDejaActive = False And Quotation.IDDevis <> 0 Then
                    AfficheInfosCoord("L"c, Nothing)
                    TABDELIVERYDejaActive = True
                End If
        End Select
    End Sub

    Private Sub InitSafetyCaf()
        ' Conversion-rate data is tied to a customer, so it is set up only once IDClient is
        ' non-zero.
        If Quotation.IDClient <> 0 Then
            'initialisation des info pour le safetycaf
            m_InfosTauxConversion.SetIdClient(Quotation.IDClient)
        End If
    End Sub

    ''' <summary>
    ''' One shared handler for several header controls, which only mark the quotation as modified
    ''' when the change did not come from loading.
    ''' </summary>
    Private Sub TBX_NUMBER_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTP_DATE.ValueChanged, CBX_MODE_PAYMENT.SelectedIndexChanged, CBX_DELAY_PAYMENT.SelectedIndexChanged, CBX_PRIORITYLEVEL.SelectedIndexChanged, TBX_TRAY.TextChanged, DTP_EXPIRYDATE.ValueChanged
        If Not ChargementEnCours Then SetChangement()
    End Sub
    Private Sub RTB_COMMENT_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RTB_COMMENT.TextChanged
        If Not ChargementEnCours Then SetChangement()
        ' The tooltip is refreshed on every comment edit, even during loading.
        MiseAJourInfosBulle()
    End Sub
    Private Sub CBX_CURRENCY_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_CURRENCY.SelectedIndexChanged
        If Not ChargementEnCours Then
            ' Both total labels mirror the currency text, and the HT total is recalculated before
            ' the new currency ID is stored on the Quotation.
            LBL_CURRENCY_IAT.Text = Me.CBX_CURRENCY.Text
            LBL_CURRENCY_WT.Text = Me.CBX_CURRENCY.Text
            CalculMontantTotalHT()
            SetChangement()
            Me.Quotation.IDDevise = CInt(Me.CBX_CURRENCY.SelectedValue)
        End If
    End Sub


    Private Sub CBX_VAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_VAT.SelectedIndexChanged
        If Not ChargementEnCours Then
            ' A VAT change affects only the tax-inclusive total, so only CalculMontantTotalTTC
            ' runs.
            CalculMontantTotalTTC()
            SetChangement()
        End If
    End Sub


    Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged
        ' Runs before the loading check, so the reservation on the current number and format is
        ' released on every site change, including during loading.
        webDocType.tryToAnnuleResa(Me.Quotation.IDFormat, TBX_NUMBER.Text, 0)
        If Not ChargementEnCours Then
            ' Outside loading, a new number is reserved for the new site, and the customer ID and
            ' name are cleared so a customer must be chosen again.
            getNumdoc()
            SetChangement()
            Quotation.IDClient = 0
            Me.TbxT_Customer.Text = ""
        End If
    End Sub
    Private Sub InitDocNumber()
        ' The tool must exist before getNumdoc runs; it is built for the quotation document kind
        ' and reserves a first number at once.
        m_numTools = New CNumdocTool("BD_Quotation")
        getNumdoc()
    End Sub


    Private Sub BTN_NUMBER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click

        ' Opens the format picker for quotation orders on the current site; its result is applied
        ' in FRM_SELECTFORMAT_Closing.
        Dim selection_format_win As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.Quotation, CInt(CBX_SITE.SelectedValue))
        selection_format_win.MdiParent = Me.MdiParent
        selection_format_win.FenetreParent = Me

        AddHandler selection_format_win.Closing, AddressOf FRM_SELECTFORMAT_Closing
        ' Only a picker whose Open returns True is registered, so that closing the quotation also
        ' closes it.
        If selection_format_win.Open() Then FenetresEnfants.Add(selection_format_win)
    End Sub
    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim doc As FRM_SelectFormat = DirectCast(sender, FRM_SelectFormat)
        ' Acts only when the picker closes with Yes; any other result leaves the number and format
        ' unchanged.
        If doc.DialogResult = Windows.Forms.DialogResult.Yes Then
            If doc.RDB_NEXT.Checked Then
                ' On récupère le numéro correspondant à ce nouveau type de doc
                getNumdoc(True)
                Quotation.IDNumDoc = CType(CType(sender, FRM_SelectFormat).getNumber(0), Integer)

            ElseIf doc.RDB_UNUSED.Checked Then
                ' In this branch the current number is released first, then number ID, text and
                ' format ID are read from picker slots 0, 1 and 2.
                m_numTools.tryToAnnuleResa(CInt(CBX_SITE.SelectedValue), TBX_NUMBER.Text) 'on libere le num non utilisé
                Quotation.IDNumDoc = CType(CType(sender, FRM_SelectFormat).getNumber(0), Integer)
                Quotation.Numero = CType(sender, FRM_SelectFormat).getNumber(1)
                Quotation.IDFormat = CType(CType(sender, FRM_SelectFormat).getNumber(2), Integer)
                'On récupère le numéro entré par l'utilisateur (si l'utilisateur choisi le mode manuel)
                TBX_NUMBER.Text = Quotation.Numero
            End If
        End If

    End Sub
    Private Sub BTN_INVOICING_SITE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_INVOICING_SITE.Click

        ' Addresses belong to a customer, so the list opens only once a customer name is present;
        ' otherwise the user is told to pick one first.
        If TbxT_Customer.Text <> Nothing Then
            Dim coord As FRM_Liste.ListeCoordTiers
            coord.IDTiers = Quotation.IDClient
            ' "F" is the address kind shown on the invoicing tab and "L" the one on the delivery
            ' tab, matching the calls in TAB_GENERALINFOS_SelectedIndexChanged.
            coord.TypeCoord = "F"c

            ' Single-select list; its choice is applied in FRM_LISTE_INVOICING_Closing.
            Dim FrmListe As New FRM_Liste(coord, True, OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
            FrmListe.MdiParent = Me.MdiParent
            FrmListe.FenetreParent = Me
            AddHandler FrmListe.Closing, AddressOf FRM_LISTE_INVOICING_Closing
            If FrmListe.Open() Then FenetresEnfants.Add(FrmListe)
        Else
            MessageBox.Show(ressource.GetString("Error_SelectCustomer"), ressource.GetString("Title_Quotation"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    Private Sub BTN_DELIVERY_SITE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTN_DELIVERY_SITE.Click
        If TbxT_Customer.Text <> Nothing Then
            Dim coord As FRM_Liste.ListeCoordTiers
            coord.IDTiers = Quotation.IDClient
            coord.TypeCoord = "L"c

            ' Same list as for invoicing but for kind "L"; the result is applied in
            ' FRM_LISTE_DELIVERY_Closing.
            Dim FrmListe As New FRM_Liste(coord, True, OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
            FrmListe.MdiParent = Me.MdiParent
            FrmListe.FenetreParent = Me
            AddHandler FrmListe.Closing, AddressOf FRM_LISTE_DELIVERY_Closing
            If FrmListe.Open() Then FenetresEnfants.Add(FrmListe)
        Else
            MessageBox.Show(ressource.GetString("Error_SelectCustomer"), ressource.GetString("Title_Quotation"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
#End Region

#Region "   Customer"

    Private Sub FRM_LISTE_CUSTOMER_Closing(ByVal IDTiers As Integer)

        ' The customer ID must be set before InitSafetyCaf and the default lookups, which all read
        ' Quotation.IDClient.
        Quotation.IDClient = IDTiers
        InitSafetyCaf()
        GetCustomerInfos(True)
        'Recuperation des infos par defaut sur le contact et les coord par defaut
        'Pour ne pas avoir une liste affichee vide si on clique juste sur l'onglet contact
        DebutAttente()
        ' Contact, invoicing and delivery defaults sit in separate Try blocks, so a failure in one
        ' shows its error and the others still load.
        Try
            Dim Infos As CContact = webContact.getDefautInfos(Quotation.IDClient)
            If Not Infos Is Nothing Then AjouterContact(Infos, True)
            ' The flag is set only after the call succeeds; if the lookup throws, it stays False
            ' and the tab loads lazily later.
            TABCONTACTDejaActive = True 'On initalise l'affichage car on affiche le contact par défaut tout seul
        Catch ex As Exception
            Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingContactInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            FrmErreur.ShowDialog()
            FrmErreur.Dispose()
        End Try

        Try
            Dim Infos As CCoordonnees = webCoord.getDefautInfos(Quotation.IDClient, "F"c)
            ' An address without a site name is shown under the localized main-site label.
            If Infos IsNot Nothing AndAlso Infos.NomSite = "" Then Infos.NomSite = ressource.GetString("Various_MainSite")
            If Not Infos Is Nothing Then AfficheInfosCoord("F"c, Infos)
            TABINVOICINGDejaActive = True  'On initalise l'affichage car on affiche les coord par défaut tout seul
        Catch ex As Exception
            Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            FrmErreur.ShowDialog()
            FrmErreur.Dispose()
        End Try

        Try
            Dim Infos As CCoordonnees = webCoord.getDefautInfos(Quotation.IDClient, "L"c)
            If Infos IsNot Nothing AndAlso Infos.NomSite = "" Then Infos.NomSite = ressource.GetString("Various_MainSite")
            If Not Infos Is Nothing Then AfficheInfosCoord("L"c, Infos)
            TABDELIVERYDejaActive = True
        Catch ex As Exception
            Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            FrmErreur.ShowDialog()
            FrmErreur.Dispose()
        End Try
        ' Marked as changed and the wait state ended only after all three lookups, whether or not
        ' they failed.
        SetChangement()
        FinAttente(False)
    End Sub

    Private Sub FRM_LISTE_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' GetSelectedID returns Nothing when nothing was picked, and then nothing is done; each
        ' item's first element is the contact ID.
        Dim TableauIDCont As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If Not TableauIDCont Is Nothing Then
            DebutAttente()
            For i As Integer = 0 To TableauIDCont.Count - 1
                ' Each contact is fetched on its own, so one failing ID shows an error and the
                ' loop goes on with the rest.
                Try
                    Dim InfosCont As CContact = webContact.getInfos(CInt(TableauIDCont.Item(i)(0)))
                    AjouterContact(InfosCont, False)
                Catch ex As Exception
                    Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingContactInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
                    FrmErreur.ShowDialog()
                    FrmErreur.Dispose()
                End Try
            Next
            FinAttente(False)
        End If
    End Sub

    Public Sub FRM_CONTACT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Only an edit confirmed with Yes replaces the contact at the index the edit window was
        ' opened for.
        If CType(sender, FRM_Contact).DialogResult = Windows.Forms.DialogResult.Yes Then

            ModifierContact(CType(sender, FRM_Contact).GetindexContact, CType(sender, FRM_Contact).GetContact)
        End If
    End Sub

    Private Sub FRM_LISTE_INVOICING_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' Only the first selected ID is used, matching the single-select list opened in
        ' BTN_INVOICING_SITE_Click.
        Dim TableauIDCoord As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If Not TableauIDCoord Is Nothing Then
            DebutAttente()
            Try
                Dim Infos As CCoordonnees = webCoord.getInfo(CInt(TableauIDCoord.Item(0)))
                If Infos.NomSite = "" Then Infos.NomSite = ressource.GetString("Various_MainSite")
                AfficheInfosCoord("F"c, Infos)
            Catch ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try
            ' Placed after the Try block, so the wait state ends whether the lookup succeeded or
            ' failed.
            FinAttente(False)
        End If
    End Sub


    Private Sub FRM_LISTE_DELIVERY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim TableauIDCoord As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If Not TableauIDCoord Is Nothing Then
            DebutAttente()
            Try
                ' Same flow as the invoicing handler, but the address is shown on the delivery tab
                ' with kind "L".
                Dim Infos As CCoordonnees = webCoord.getInfo(CInt(TableauIDCoord.Item(0)))
                If Infos.NomSite = "" Then Infos.NomSite = ressource.GetString("Various_MainSite")
                AfficheInfosCoord("L"c, Infos)
            Catch ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try
            FinAttente(False)
        End If
    End Sub

#End Region

#Region "   Ligne Devis"

    ''' <summary>
    ''' Empty and not bound by a Handles clause in this file.
    ''' </summary>
    Private Sub TBX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
    End Sub

    Private Sub Fermeture_LISTE_PN_Select(ByVal sender As Object)

        Dim TableauIDPN As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If Not TableauIDPN Is Nothing Then
            DebutAttente()
            ' Each selected item's first element is the part ID; all IDs are sent in one stock
            ' query for the current site.
            Dim TblIdPN(TableauIDPN.Count - 1) As Integer
            For i As Integer = 0 To TableauIDPN.Count - 1
                TblIdPN(i) = CInt(TableauIDPN.Item(i)(0))
            Next

            Dim infosStock As DataSet
            Dim Infos As DataTable
            Try
                infosStock = webPN.getInfosQteStock(TblIdPN, CInt(CBX_SITE.SelectedValue))
                Infos = infosStock.Tables(0)
            Catch ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNInfo"), ex.Message & ControlChars.Cr & ex.StackTrace, ressource.GetString("Title_Requisition"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                ' On failure the wait state is ended before leaving, and no lines are added.
                FinAttente(False)
                Exit Sub
            End Try

            ' One quotation line per returned row, so the line count follows the query result, not
            ' the number of picked IDs.
            Dim TblTemp(infosStock.Tables(0).Rows.Count - 1) As CLigneQuotation
            For i As Integer = 0 To Infos.Rows.Count - 1
                Dim nvLigne As CLigneQuotation = New CLigneQuotation
                nvLigne.IDPN = CInt(Infos.Rows(i)("IDREF2"))
                nvLigne.PN = CStr(Infos.Rows(i)("PN2"))
                nvLigne.Description = CStr(Infos.Rows(i)("DESC2"))
                nvLigne.TypeInterchange = CStr(Infos.Rows(i)("TYPEINTERCHANGE"))
                nvLigne.RangParent = CInt(Infos.Rows(i)("IDREF1"))
                nvLigne.Kit = CBool(Infos.Rows(i)("KIT2"))
                nvLigne.IDTiersOrigine = CInt(Infos.Rows(i)("IDDEPOT"))
                nvLigne.IDCond = CInt(Infos.Rows(i)("IDCOND"))
                nvLigne.IDUOMAchat = CInt(Infos.Rows(i)("IDUOM"))
                nvLigne.IDUOMVente = CInt(Infos.Rows(i)("IDUOMBASE"))
                nvLigne.IDDeviseAchat = CInt(Infos.Rows(i)("IDDEVISE"))
                ' The sale currency starts equal to the purchase currency of the stock row.
                nvLigne.IDDeviseVente = nvLigne.IDDeviseAchat

                nvLigne.Origine = CStr(Infos.Rows(i)("DEPOT"))
                nvLigne.Condition = CStr(Infos.Rows(i)("COND"))
                nvLigne.PrixUnitaireAchat = CDec(Infos.Rows(i)("PRIX"))
                nvLigne.Qte = CDec(Infos.Rows(i)("QTEDISPOUOMBASE"))
                ' affectation de la date de réference  pour les taux de change
                nvLigne.m_ExchangeRateDate = Quotation.DateDevis

                TblTemp(i) = nvLigne
            Next

            Dim taille As Integer
            ' taille is the old line count, or 0 when there are no lines yet. For example, 3
            ' existing lines and 2 returned rows give an upper bound of 4, with the copy starting
            ' at index 3.
            If Quotation.Lignes IsNot Nothing Then taille = Quotation.Lignes.GetUpperBound(0) + 1
            ReDim Preserve Quotation.Lignes(taille + TblTemp.Length - 1)
            TblTemp.CopyTo(Quotation.Lignes, taille)
            TblTemp = Nothing

            ChargementEnCours = True
            ' Redraws from the first new line; the loading flag keeps grid events raised during
            ' the redraw from marking the quotation as modified.
            AfficheLignes(True, taille, Nothing, True)
            ChargementEnCours = False

            FinAttente(False)

        End If
    End Sub

    ''' <summary>retourne le numero d'item de la ligne Quotation corespondante à la ligne n° [<paramref name="idxSpread"/>] 
    ''' du spread (1er index : 0).</summary>
    ''' <param name="idxSpread">idnex (premier index = 0 ) de la ligne concernée dans le spread.</param>
    ''' <returns>numero d'item de la ligne Quotation corespondante </returns>
    ''' <remarks>si [<paramref name="idxSpread"/>] est en dehors des bornes du spread alors retourne 0 </remarks>
    Private Function GetNrItem(ByVal idxSpread As Object) As Integer
        ' An index outside the grid rows gives 0, per the doc comment.
        Dim sp As SheetView = FPS_PN.Sheets(0)
        If idxSpread < 0 OrElse idxSpread >= sp.RowCount Then Return 0
        Dim val As Object = sp.Cells(CInt(idxSpread), SAVE_FPS_COL_QUOTATION_PN_INDEX).Value
        ' A row whose index cell holds -1 reads the next row's index. For example, row 4 at -1 and
        ' row 5 at 7 return the item number of Quotation.Lignes(7).
        If val = -1 Then
            val = sp.Cells(CInt(idxSpread + 1), SAVE_FPS_COL_QUOTATION_PN_INDEX).Value
        End If
        Return CInt(Quotation.Lignes(CInt(val)).m_Item)
    End Function
#End Region

#Region "   Catalogue"

    ''' <summary>Ajoute les nouvelles pièces, rencontré pendant S2K à STD ainsi que tout les pn inconue  </summary>
    ''' <param name="Liste"></param>
    ''' <param name="libelle_PN">Tableau des libelle de PN, non identifièlorsde la recherche </param>
    ''' <remarks></remarks>
    Private Sub AddPNList_WithUnknowPN(ByVal Liste() As Integer, ByVal libelle_PN As ArrayList, ByVal flagIgnoreUnknowPN As Boolean)
        ' Liste and libelle_PN are read in parallel: i moves through Liste once per label, so
        ' Liste needs at least as many entries as there are labels.
        DebutAttente()

        Dim i As Integer = 0			  ' itérateur d'ajout de ligne

        ' On récupère l'index de la dernière ligne ajoutée sur le spread
        Dim taille As Integer
        ' The old line count marks where AfficheLignes starts redrawing after the additions.
        If Quotation.Lignes Is Nothing Then
            taille = 0
        Else
            taille = Quotation.Lignes.GetUpperBound(0) + 1
        End If

        Dim idxSpread_debutGroupeActif As Integer = GetFirstSelectedGroupeLine_SpreadIndex()	 ' premier index (du spread ) lignes du groupe actif
        ' Taken before the loop, so the renumbering values reflect the lines as they stood before
        ' any insertion.
        Dim ValeurModifieRenumerotation As ValeurpourNrItem = CalculValeurpourNrItem()	   ' valeur nécessaire pour renumeroter les items

        ' --- debute avec LastRangInsertedOrAdded  <- Nothing
        Dim LastRangInsertedOrAdded As Integer = -1

        ' ajout des lignes
        Dim incremantInsertRowIndex As Integer
        For Each libelle As String In libelle_PN
            incremantInsertRowIndex = 0
            ' A positive ID is a known part, added through AjouteListePn, which returns how many
            ' grid rows it inserted. A non-positive ID is an unknown part that adds one row unless
            ' flagIgnoreUnknowPN is True.
            If Liste(i) > 0 Then 'on traite les PN connues
                incremantInsertRowIndex = AjouteListePn(New Integer() {Liste(i)}, idxSpread_debutGroupeActif, LastRangInsertedOrAdded, True, -1)
            ElseIf Not flagIgnoreUnknowPN Then
                AjouteUnknownPN(libelle, idxSpread_debutGroupeActif, LastRangInsertedOrAdded) 'on ajoute un nv pn inconue de base 
                incremantInsertRowIndex = 1
            End If
            i += 1

            ' Moves the insertion point past the rows just added so the next part lands after
            ' them; a negative index, meaning no active group, stays negative and lines are placed
            ' by RangNouvelleLigne.
            If idxSpread_debutGroupeActif >= 0 Then idxSpread_debutGroupeActif += incremantInsertRowIndex
        Next

        'Raffraichissement de l'affichage de la grille
        ChargementEnCours = True
        AfficheLignes(True, taille, Nothing, False)

        ' Item numbers are rewritten from the first new line, using the item number of the last
        ' line saved before the loop.
        RenumeroItemSince(ValeurModifieRenumerotation.m_IndexPremierNouvelleLigne, ValeurModifieRenumerotation.m_NrItemDernireLigne, True)

        ChargementEnCours = False

        FinAttente(False)

    End Sub

    ''' <summary>ajoute une ligne avec un PN inconue à la fin du groupe de la ligne [<paramref name="idxSpread"/>]</summary>
    ''' <param name="libellePN">libelle du nouveau PN</param>
    ''' <param name="idxSpread">index (premier index = 0 ) de la ligne "ancetre" (celle spécifiée par l'utilisateur en génèral) dans le spread.</param>
    ''' <param name="LastRangInsertedOrAdded">Suevi éventuel. si PAS NOTHING, alors cette valeur indique UN INDEX RELATIF (par rapport au 1er de la sheetView ) 
    ''' d'une ligne qui vient d'être insérée et après laquelle sera placée la ligne à inserer.
    ''' Si <paramref name="LastRangInsertedOrAdded"/> IL FAUDRA linsérer entre même deux liges (dons la plsu part des cas nouvelle lige prendra le rang de la ligne d'index <paramref name="idxSpread"/> dans le spread </param>
    ''' <remarks>met à jour <paramref name="LastRangInsertedOrAdded"/></remarks>
    Private Sub AjouteUnknownPN(ByVal libellePN As String, ByVal idxSpread As Integer, ByRef LastRangInsertedOrAdded As Integer)
        ' Builds a line for a part with no catalog ID and appends it at the end of
        ' Quotation.Lignes; its place in the grid comes only from its rank.
        Dim TailleactuelTableau As Integer 'Taille du tableau de CLigneQuotation[]
        Dim nvLigne As CLigneQuotation = New CLigneQuotation
        Dim newRang As Integer
        ' Without an anchor row the line takes RangNouvelleLigne. With one, the first call takes
        ' the anchor line's rank and each later call in the same batch takes one more; for
        ' example, an anchor of rank 5 gives 5, then 6.
        If idxSpread < 0 Then
            newRang = RangNouvelleLigne
        Else
            If LastRangInsertedOrAdded < 0 Then
                Dim pos As Integer = GetLineOrGroupDataIndex(idxSpread)
                LastRangInsertedOrAdded = CType(Quotation.Lignes(pos), CLigneDevisClient).Rang
            Else
                LastRangInsertedOrAdded += 1
            End If
            newRang = LastRangInsertedOrAdded
        End If
        nvLigne.Rang = newRang
        ' Incremented in both cases, so a later line added without an anchor never reuses a rank
        ' handed out here.
        RangNouvelleLigne += 1

        nvLigne.RangParent = 0

        nvLigne.m_CasParticulier = CLigneQuotation.TypeCasParticulier.UnknownPN
        nvLigne.PN = libellePN
        ' IDPN -1 together with the UnknownPN marker identifies a free-text part; it has no parent
        ' line.
        nvLigne.IDPN = -1
        nvLigne.Selection = True
        ' affectation de la date de réference  pour les taux de change
        nvLigne.m_ExchangeRateDate = System.DateTime.Now

        If Quotation.Lignes Is Nothing Then
            TailleactuelTableau = 0
        Else
            TailleactuelTableau = Quotation.Lignes.GetUpperBound(0) + 1
        End If
        ' Grows the array by one slot, which also creates it when the quotation has no lines yet.
        ReDim Preserve Quotation.Lignes(TailleactuelTableau)
        Quotation.Lignes(TailleactuelTableau) = nvLigne
    End Sub

#End Region

End Class
