' Keeps a site's store and import-licence lists in memory while the window edits them, and answers
' the MDI shell through the document interface. Each list lives in three places that must stay in
' step: the CSite array, a parallel state array of the same length, and a grid whose index column
' holds each row's array position. The add, modify and delete routines update all three, adjust
' the filter grid's counter, and raise the Changement flags that SaveDocument reads before asking
' whether to save. Control handlers raise Changement only when ChargementEnCours is False, so
' filling the form does not mark it changed.
Imports SPM.Module1


Partial Public Class FRM_Site
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


    ''' <summary>
    ''' Removes slot index from CSite.Depots and EtatsDepots, keeping both arrays the same length.
    ''' The grid is renumbered first: every row whose index cell is above the removed slot drops by
    ''' one, so it keeps naming the same store once the array shifts. Example: with stores 0..2 and
    ''' index 1, the row holding 2 becomes 1, Depots(1) takes Depots(2), and both arrays shrink to
    ''' 0..1.
    ''' </summary>
    Private Sub RetireDepotTableau(ByVal index As Integer)
        Dim k As Integer

        For k = 0 To FPS_STORES_Sheet1.RowCount - 1
            If (FPS_STORES_Sheet1.Cells(k, FPS_COL_SITE_STORE_INDEX).Value > index) Then
                With FPS_STORES_Sheet1.Cells(k, FPS_COL_SITE_STORE_INDEX)
                    .Value = .Value - 1
                End With
            End If
        Next

        ' Shifts every later entry one place left; for the last slot the loop does not run and
        ' only the shrink below applies.
        For k = index + 1 To CSite.Depots.GetUpperBound(0)
            CSite.Depots(k - 1) = CSite.Depots(k)
            EtatsDepots(k - 1) = EtatsDepots(k)
        Next k

        ' An upper bound of 0 means a single element, so removing it leaves the array as Nothing,
        ' which AjouterDepot treats as an empty list.
        If CSite.Depots.GetUpperBound(0) > 0 Then
            ReDim Preserve CSite.Depots(0 To CSite.Depots.GetUpperBound(0) - 1)
        Else
            CSite.Depots = Nothing
        End If

        If EtatsDepots.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsDepots(0 To EtatsDepots.GetUpperBound(0) - 1)
        Else
            EtatsDepots = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Appends a store copied from Depot as a new entry marked Etat.Change, and shows it as a new
    ''' last grid row whose index cell holds its array position.
    ''' </summary>
    Private Sub AjouterDepot(ByVal Depot As TalvoVia.Third.CStore)
        Dim l As Integer
        Dim i As Integer

        ' A Nothing array is the empty list; ReDim (0) gives it one slot, otherwise the array
        ' grows by one and keeps its contents.
        If CSite.Depots Is Nothing Then
            ReDim CSite.Depots(0)
        Else
            ReDim Preserve CSite.Depots(0 To CSite.Depots.GetUpperBound(0) + 1)
        End If

        l = CSite.Depots.GetUpperBound(0)

        CSite.Depots(l) = New TalvoVia.Third.CSite.SStore
        CSite.Depots(l).IDTiers = Depot.IDTiers
        CSite.Depots(l).Nom = Depot.Nom
        ' Contact fields are copied only when Depot has a main address; otherwise they keep the
        ' new SStore's defaults.
        If Depot.CoordPrinc IsNot Nothing Then
            CSite.Depots(l).Tel = Depot.CoordPrinc.Tel
            CSite.Depots(l).Fax = Depot.CoordPrinc.Fax
            CSite.Depots(l).Mail = Depot.CoordPrinc.Mail
            CSite.Depots(l).Ville = Depot.CoordPrinc.Ville
        End If

        ' ReDim Preserve also creates EtatsDepots when it is Nothing, so the state array ends with
        ' the same upper bound l as Depots.
        ReDim Preserve EtatsDepots(0 To l)
        EtatsDepots(l) = spm.Module1.Etat.Change

        ' The old RowCount is the index of the row about to be added.
        i = FPS_STORES_Sheet1.RowCount
        FPS_STORES_Sheet1.RowCount += 1
        FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_INDEX).Value = l
        FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_IDSTORE).Value = CSite.Depots(l).IDTiers
        FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_NAME).Value = CSite.Depots(l).Nom
        FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_PHONE).Value = CSite.Depots(l).Tel
        FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_FAX).Value = CSite.Depots(l).Fax
        FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_MAIL).Value = CSite.Depots(l).Mail
        FPS_STORES_Sheet1.Cells(i, FPS_COL_SITE_STORE_CITY).Value = CSite.Depots(l).Ville
        ' One element was added, so the filter grid's counter goes up by one.
        AjouteXElementsCompteur(FPS_STORES_FILTRE_Sheet1, 1)

        ChangementDepot = True
        Changement = True

    End Sub

    ''' <summary>
    ''' Overwrites the name and contact fields of the store at Index, leaving IDTiers as it was,
    ''' then refreshes the grid row that points at it.
    ''' </summary>
    Private Sub ModifierDepot(ByVal Index As Integer, ByVal Depot As TalvoVia.Third.CStore)
        Dim k, lgn As Integer

        CSite.Depots(Index).Nom = Depot.Nom
        If Depot.CoordPrinc IsNot Nothing Then
            CSite.Depots(Index).Tel = Depot.CoordPrinc.Tel
            CSite.Depots(Index).Fax = Depot.CoordPrinc.Fax
            CSite.Depots(Index).Mail = Depot.CoordPrinc.Mail
            CSite.Depots(Index).Ville = Depot.CoordPrinc.Ville
        End If

        ' Scans all rows for the one whose index cell equals Index; lgn starts at 0, so Index must
        ' be present in the grid for the right row to be written.
        For k = 0 To FPS_STORES_Sheet1.RowCount - 1
            If FPS_STORES_Sheet1.Cells(k, FPS_COL_SITE_STORE_INDEX).Value = Index Then
                lgn = k
            End If
        Next k

        FPS_STORES_Sheet1.Cells(lgn, FPS_COL_SITE_STORE_NAME).Value = CSite.Depots(Index).Nom
        FPS_STORES_Sheet1.Cells(lgn, FPS_COL_SITE_STORE_PHONE).Value = CSite.Depots(Index).Tel
        FPS_STORES_Sheet1.Cells(lgn, FPS_COL_SITE_STORE_FAX).Value = CSite.Depots(Index).Fax
        FPS_STORES_Sheet1.Cells(lgn, FPS_COL_SITE_STORE_MAIL).Value = CSite.Depots(Index).Mail
        FPS_STORES_Sheet1.Cells(lgn, FPS_COL_SITE_STORE_CITY).Value = CSite.Depots(Index).Ville
        ' Defaut is written from the array as well, though this method does not change it.
        FPS_STORES_Sheet1.Cells(lgn, FPS_COL_SITE_STORE_DEFAULT).Value = CSite.Depots(Index).Defaut
        ChangementDepot = True
        Changement = True
    End Sub

    ''' <summary>
    ''' An IDTiers of 0 decides the case: such a store is dropped from the arrays outright, while a
    ''' store with an ID stays in place with Nom cleared and its state set to Etat.Change.
    ''' </summary>
    Private Sub SupprimerDepot(ByVal index As Integer)
        If CSite.Depots(index).IDTiers = 0 Then
            'C'est un dÈpÙt pas enregistrÈ
            RetireDepotTableau(index)
        Else
            'C'est un dÈpÙt supprimÈ
            CSite.Depots(index).Nom = Nothing
            EtatsDepots(index) = Etat.Change
            ChangementDepot = True
            Changement = True
        End If

        ' The counter drops by one in both cases.
        AjouteXElementsCompteur(FPS_STORES_FILTRE_Sheet1, -1)
    End Sub

#Region "Licences"
    ''' <summary>
    ''' Same removal as RetireDepotTableau, applied to CSite.Licences, EtatsLicences and the
    ''' import-licence grid's index column.
    ''' </summary>
    Private Sub RetireLicenceTableau(ByVal index As Integer)
        Dim k As Integer

        For k = 0 To FPS_IMPORTLICENCE_Sheet1.RowCount - 1
            If (FPS_IMPORTLICENCE_Sheet1.Cells(k, FPS_COL_SITE_IMPORTLICENCE_INDEX).Value > index) Then
                With FPS_IMPORTLICENCE_Sheet1.Cells(k, FPS_COL_SITE_IMPORTLICENCE_INDEX)
                    .Value = .Value - 1
                End With
            End If
        Next

        For k = index + 1 To CSite.Licences.GetUpperBound(0)
            CSite.Licences(k - 1) = CSite.Licences(k)
            EtatsLicences(k - 1) = EtatsLicences(k)
        Next k

        If CSite.Licences.GetUpperBound(0) > 0 Then
            ReDim Preserve CSite.Licences(0 To CSite.Licences.GetUpperBound(0) - 1)
        Else
            CSite.Licences = Nothing
        End If

        If EtatsLicences.GetUpperBound(0) > 0 Then
            ReDim Preserve EtatsLicences(0 To EtatsLicences.GetUpperBound(0) - 1)
        Else
            EtatsLicences = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Appends one licence per item of Al; each item is read by position, element 0 as IDLicence
    ''' and element 1 as the licence text, through late binding.
    ''' </summary>
    Private Sub AjouterLicence(ByVal Al As ArrayList)
        Dim k As Integer
        Dim l, i As Integer

        ' Arrays grow one element at a time inside the loop, so l is the new last slot and each
        ' grid row gets the matching position. With two items on an empty list, slots 0 and 1 are
        ' created and the rows get index 0 and 1.
        For k = 0 To Al.Count - 1
            If CSite.Licences Is Nothing Then
                ReDim CSite.Licences(0)
            Else
                ReDim Preserve CSite.Licences(0 To CSite.Licences.GetUpperBound(0) + 1)
            End If

            l = CSite.Licences.GetUpperBound(0)

            CSite.Licences(l) = New TalvoVia.Third.CSite.SLicence
            CSite.Licences(l).IDLicence = Al(k)(0)
            CSite.Licences(l).Licence = Al(k)(1)

            ReDim Preserve EtatsLicences(0 To l)
            EtatsLicences(l) = SPM.Module1.Etat.Change

            i = FPS_IMPORTLICENCE_Sheet1.RowCount
            FPS_IMPORTLICENCE_Sheet1.RowCount = i + 1
            FPS_IMPORTLICENCE_Sheet1.Cells(i, FPS_COL_SITE_IMPORTLICENCE_INDEX).Value = l
            FPS_IMPORTLICENCE_Sheet1.Cells(i, FPS_COL_SITE_IMPORTLICENCE_IDIMPORTLICENCE).Value = CSite.Licences(l).IDLicence
            FPS_IMPORTLICENCE_Sheet1.Cells(i, FPS_COL_SITE_IMPORTLICENCE_LICENCE).Value = CSite.Licences(l).Licence
        Next k

        ' The counter is raised once by the whole count; an empty Al adds no rows but still sets
        ' the change flags.
        AjouteXElementsCompteur(FPS_IMPORTLICENCE_FILTRE_Sheet1, Al.Count)

        ChangementLicence = True
        Changement = True

    End Sub

    ''' <summary>
    ''' Mirrors SupprimerDepot: IDLicence 0 removes the licence from the arrays, any other ID keeps
    ''' the slot with Licence cleared and marked Etat.Change.
    ''' </summary>
    Private Sub SupprimerLicence(ByVal index As Integer)
        If CSite.Licences(index).IDLicence = 0 Then
            'C'est une licence pas enregistrÈe
            RetireLicenceTableau(index)
        Else
            'C'est une licence supprimÈe
            CSite.Licences(index).Licence = Nothing
            EtatsLicences(index) = Etat.Change
            ChangementLicence = True
            Changement = True
        End If

        AjouteXElementsCompteur(FPS_IMPORTLICENCE_FILTRE_Sheet1, -1)
    End Sub
#End Region

    Private Sub CBX_MAIN_COUNTRY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_MAIN_COUNTRY.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete puts the combo back on its first entry, the blank one.
            CBX_MAIN_COUNTRY.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Delete resets the currency combo to its first entry, as for the country combo.
    ''' </summary>
    Private Sub CBX_CURRENCY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_CURRENCY.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_CURRENCY.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_DELAY_PAYMENT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_DELAY_PAYMENT.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_DELAY_PAYMENT.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_VAT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_VAT.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_VAT.SelectedIndex = 0
        End If
    End Sub

#Region "Interface I_MdiDocument"

    ''' <summary>
    ''' Backs ModeOuverture, which InitModeOuverture hands to AppliqueModeOuverture, so it must be
    ''' set before that call to take effect.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the record ID that open compares against other open site windows.
    ''' </summary>
    Public WriteOnly Property IDTiers() As Integer
        Set(ByVal value As Integer)
            CSite.IDTiers = value
        End Set
    End Property

    Public WriteOnly Property FenetreParent() As System.Windows.Forms.Form
        Set(ByVal value As System.Windows.Forms.Form)
            FenParent = value
        End Set
    End Property


    ''' <summary>
    ''' Creates and saves one generated site for each number from debut to fin, each with a main
    ''' address, two contacts and one default store, saved under User.IDUser.
    ''' </summary>
    Public Sub EnregistreXSite(ByVal debut As Integer, ByVal fin As Integer)
        Dim i As Integer
        Dim Site As TalvoVia.Third.CSite
        For i = debut To fin
            Site = New TalvoVia.Third.CSite
            ' The code is S, zero padding, then i, with the padding sized so every code has one
            ' more digit than fin. Example: debut 1 and fin 12 give S001 for i = 1 and S012 for i
            ' = 12.
            Site.Code = "S" & New String("0", Len(fin.ToString) + 1 - Len(i.ToString)) & CStr(i)

            Site.Nom = "Site " & CStr(i)
            Site.IDModePaiement = 1
            Site.IDDelaisPaiement = 3
            Site.IDDevise = 1
            Site.IDTVA = 2
            Site.SiteWeb = "http://www." & Site.Code & ".fr"
            Site.CoordPrinc = New TalvoVia.Third.CCoordonnees
            Site.CoordPrinc.Adresse1 = "Adresse principale de " & Site.Code
            Site.CoordPrinc.Fax = "Fax " & Site.Code
            Site.CoordPrinc.IDPays = 60
            Site.CoordPrinc.Mail = Site.Code & "@sites.example"
            Site.CoordPrinc.Tel = "Tel " & Site.Code
            Site.CoordPrinc.Type = "P"
            Site.CoordPrinc.Ville = "Ville " & Site.Code
            Site.CoordPrinc.ZC = "ZC " & Site.Code

            ' ReDim (1) gives two slots, 0 and 1; only the first contact is marked Defaut.
            ReDim Site.Contact(1)
            Site.Contact(0) = New TalvoVia.Third.CContact
            Site.Contact(0).Nom = "C1" & Site.Code
            Site.Contact(0).Prenom = "C1"
            Site.Contact(0).Adresse1 = "Adresse de C1 de " & Site.Code
            Site.Contact(0).Fax = "Fax C1 " & Site.Code
            Site.Contact(0).IDPays = 60
            Site.Contact(0).Mail = "C1" & Site.Code & "@sites.example"
            Site.Contact(0).Tel = "Tel C1 " & Site.Code
            Site.Contact(0).Ville = "Ville C1 " & Site.Code
            Site.Contact(0).ZC = "ZC C1 " & Site.Code
            Site.Contact(0).Fonction = "Fonction C1 " & Site.Code
            Site.Contact(0).Portable = "Portable C1 " & Site.Code
            Site.Contact(0).SITA = "SITA C1 " & Site.Code
            Site.Contact(0).Note = "Remarque sur C1 " & Site.Code
            Site.Contact(0).IDDepartement = 1
            Site.Contact(0).Defaut = True

            Site.Contact(1) = New TalvoVia.Third.CContact
            Site.Contact(1).Nom = "C2" & Site.Code
            Site.Contact(1).Prenom = "C2"
            Site.Contact(1).Adresse1 = "Adresse de C2 de " & Site.Code
            Site.Contact(1).Fax = "Fax C2 " & Site.Code
            Site.Contact(1).IDPays = 60
            Site.Contact(1).Mail = "C2" & Site.Code & "@sites.example"
            Site.Contact(1).Tel = "Tel C2 " & Site.Code
            Site.Contact(1).Ville = "Ville C2 " & Site.Code
            Site.Contact(1).ZC = "ZC C2 " & Site.Code
            Site.Contact(1).Fonction = "Fonction C2 " & Site.Code
            Site.Contact(1).Portable = "Portable C2 " & Site.Code
            Site.Contact(1).SITA = "SITA C2 " & Site.Code
            Site.Contact(1).Note = "Remarque sur C2 " & Site.Code
            Site.Contact(1).IDDepartement = 1
            Site.Contact(1).Defaut = False

            ReDim Site.Depots(0)
            Site.Depots(0) = New TalvoVia.Third.CSite.SStore
            ' The store ID runs downward as i rises: i = fin gives 1, i = fin - 1 gives 2.
            Site.Depots(0).IDTiers = 1 + (fin - i)
            Site.Depots(0).Defaut = True
            Site.Depots(0).Nom = "nimporte"

            ' An exception from webSite.save is caught, so a failed site leaves its IDTiers unset
            ' and the loop goes on with the next number.
            Try
                Site.IDTiers = webSite.save(Site, User.IDUser)
            Catch Exp As Exception
            End Try
        Next i
    End Sub

    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument

    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument

    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument

    End Sub

    ''' <summary>
    ''' Asks before saving and saves only on Yes; a No leaves the change flags as they are.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        ' EndEdit commits any pending edit on bind_print first, so it is counted by the check
        ' below.
        bind_print.EndEdit()

        If Changement = False Then
            ' Even without a flagged change, a non-Nothing result from InfosPrint.GetChanges
            ' counts as pending edits.
            If CSite.InfosPrint.GetChanges IsNot Nothing Then
                Changement = True
            End If
        End If

        If Changement = True Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Site"), MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreSite(True)
            End If
        End If


    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub

#End Region


    ''' <summary>
    ''' AutoDS is written into CSite at once; only Changement waits on ChargementEnCours, so loading
    ''' the form does not mark it changed.
    ''' </summary>
    Private Sub CHB_AUTODS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CHB_AUTODS.CheckedChanged
        CSite.AutoDS = CHB_AUTODS.Checked
        If ChargementEnCours = False Then
            Changement = True
        End If

    End Sub

    Private Sub btn_bank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_bank.Click
        ' Opens the bank dialog modally for the current site's IDTiers.
        Dim frm_bank As New frm_bank(CSite.IDTiers)
        frm_bank.ShowDialog()
    End Sub

    Private Sub cbx_optionCalculInvoice_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

        If ChargementEnCours = False Then
            Changement = True
        End If


    End Sub

    Private Sub chk_distributor_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_distributor.CheckedChanged

        If ChargementEnCours = False Then
            Changement = True
        End If

        updateTGAVariablesField()

    End Sub

    Private Sub updateTGAVariablesField()

        Dim bIsDistributor As Boolean = False

        If Me.chk_distributor.Checked = True Then
            bIsDistributor = True
        End If

    End Sub

    Private Sub tbx_coeff_TextChanged(sender As System.Object, e As System.EventArgs)
        If ChargementEnCours = False Then
            Changement = True
        End If
    End Sub

    Private Sub chk_customer_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_customer.CheckedChanged

        If ChargementEnCours = False Then
            Changement = True
            ' The customer cache check is scheduled only for a user change, not while the form is
            ' loading.
            SPM_Core.CacheTools.Tiers.CCacheTiers.CheckDateNextTime(TalvoVia.RSCache.typeCacheTiers.Customer)
        End If

    End Sub

    Private Sub chk_vendor_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_vendor.CheckedChanged
        If ChargementEnCours = False Then
            ' Same as the customer box, for the vendor cache type.
            Changement = True
            SPM_Core.CacheTools.Tiers.CCacheTiers.CheckDateNextTime(TalvoVia.RSCache.typeCacheTiers.Vendor)
        End If
    End Sub

    Private Sub tbx_siret_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbx_siret.TextChanged

        If ChargementEnCours = False Then
            Changement = True
        End If

    End Sub

    Private Sub tbx_vat_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbx_vat.TextChanged

        If ChargementEnCours = False Then
            Changement = True
        End If

    End Sub

    Private Sub tbx_capital_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbx_capital.TextChanged

        If ChargementEnCours = False Then
            Changement = True
        End If

    End Sub

    Private Sub tbx_agent_TextChanged(sender As System.Object, e As System.EventArgs) Handles tbx_agent.TextChanged

        If ChargementEnCours = False Then
            Changement = True
        End If

    End Sub

    Private Sub Label9_Click(sender As System.Object, e As System.EventArgs) Handles Label9.Click

    End Sub

    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click

    End Sub


    ''' <summary>
    ''' Shows this window, or, when another FRM_Site window already shows the same record, brings that one
    ''' forward, disposes this one and returns False. MdiParent must be set first.
    ''' </summary>
    Public Function open() As Boolean
        For Each MDIchild As Form In Me.MdiParent.MdiChildren
            If TypeOf MDIchild Is FRM_Site AndAlso MDIchild IsNot Me Then
                Dim fen As FRM_Site = CType(MDIchild, FRM_Site)
                ' Only a saved record, with IDTiers above 0, can match, so windows for new sites,
                ' all with ID 0, never block each other.
                If CSite.IDTiers > 0 AndAlso fen.CSite.IDTiers = Me.CSite.IDTiers Then
                    ' This instance is disposed before returning False, so the caller must not use
                    ' it afterwards.
                    Me.Dispose()
                    fen.Activate()
                    ' A minimized duplicate is restored so that activating it is visible.
                    If fen.WindowState = FormWindowState.Minimized Then fen.WindowState = FormWindowState.Normal
                    Return False
                End If
            End If
        Next
        Me.Show()
        Return True
    End Function


    ''' <summary>
    ''' Fields, colour and context menus of the window in its opening mode.
    ''' </summary>
    Private Sub InitModeOuverture()
        AppliqueModeOuverture(Me, ModeOuverture)
    End Sub


#Region "Champs obligatoires"

    Private Sub InitErrorProvider()
        ' Setting an empty message clears the error marker on each compulsory field.
        ErrorProvider.SetError(TBX_CODE, "")
        ErrorProvider.SetError(TBX_NAME, "")
    End Sub

    ''' <summary>
    ''' The code and the name are compulsory; every missing one is flagged.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim ChampsValides As Boolean = True
        ' Trim makes a whitespace-only entry count as empty; the two tests run independently, so
        ' both fields can be flagged in one pass.
        If TBX_CODE.Text.Trim = "" Then
            ErrorProvider.SetError(TBX_CODE, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If
        If TBX_NAME.Text.Trim = "" Then
            ErrorProvider.SetError(TBX_NAME, ressource.GetString("Various_FieldCompulsory"))
            ChampsValides = False
        End If
        Return ChampsValides
    End Function

#End Region

End Class
