' Keeps the vendor form's "distributed by" list, serves the form's I_MdiDocument contract and
' tracks validation and unsaved changes. Adding and deleting update three things together:
' Vendor.DistribuePar, the parallel EtatsDistribuePar state array and the FPS_REPRESENTED_BY grid.
' Each grid row stores its array index so later edits can find it, and both paths raise
' ChangementDistribuePar and Changement. Field handlers set Changement only while
' ChargementEnCours is False, and SaveDocument reads that flag before offering to save. open and
' CreateNew show the window in the MDI parent, and open brings forward an existing window for the
' same record instead of showing a second one.
Imports FarPoint.Win.Spread
Imports SPM.Module1
Imports TalvoVia.Third
Imports System.Windows.Controls
Imports AMS_DBTools
Imports PeldeRex
Imports VB = Microsoft.VisualBasic

Partial Public Class FRM_VENDOR
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Variables privées"
#Region "Gestion du formulaire"

#End Region

#Region "Structures"
    ''' <summary>
    ''' Pairs the position of a first item with the position of an item found to duplicate it.
    ''' </summary>
    Private Structure ItemDoublonsDataSet
        Public Index1erItem As Integer
        Public IndexDoublon As Integer
    End Structure
#End Region

#End Region


#Region "Fonctions privées"
#Region "Le distribuéé par"
    ''' <summary>
    ''' Each entry of DistribuePar is read by position: (0) the third-party ID, (1) the code and (2)
    ''' the name. The array grows by one slot per entry, so two entries on an empty vendor give
    ''' indexes 0 and 1. An empty list adds nothing but still raises both change flags.
    ''' </summary>
    Private Sub AjouterDistribuePar(ByVal DistribuePar As ArrayList)
        Dim I, Index, LigneDistributeur As Integer

        For I = 0 To DistribuePar.Count - 1
            ' ReDim Preserve cannot start from Nothing, so the first element is created with a
            ' plain ReDim.
            If Vendor.DistribuePar Is Nothing Then
                ReDim Vendor.DistribuePar(0)
            Else
                ' On rajoute un élément vierge dans Distribuéé Par
                ReDim Preserve Vendor.DistribuePar(Vendor.DistribuePar.GetUpperBound(0) + 1)
            End If

            ' The new slot is always the last one, and its index becomes the link between the
            ' array, the state array and the grid row.
            Index = Vendor.DistribuePar.GetUpperBound(0)
            Vendor.DistribuePar(Index) = New CVendor.SFournisseur()
            Vendor.DistribuePar(Index).IDTiers = DistribuePar(I)(0)
            Vendor.DistribuePar(Index).Code = DistribuePar(I)(1)
            Vendor.DistribuePar(Index).Nom = DistribuePar(I)(2)

            ' EtatsDistribuePar is kept exactly as long as Vendor.DistribuePar, so the same index
            ' addresses both.
            ReDim Preserve EtatsDistribuePar(Index)
            EtatsDistribuePar(Index) = Etat.Change
            ' The current RowCount is the index of the row about to be appended, because rows are
            ' numbered from 0.
            LigneDistributeur = FPS_REPRESENTED_BY_Sheet1.RowCount
            FPS_REPRESENTED_BY_Sheet1.RowCount += 1
            ' Storing the array index in the row lets ModifierDistribuePar map the array entry
            ' back to its grid row even if the display order differs.
            FPS_REPRESENTED_BY_Sheet1.Cells(LigneDistributeur, FPS_COL_VENDOR_REPRESENTED_BY_INDEX).Value = Index
            FPS_REPRESENTED_BY_Sheet1.Cells(LigneDistributeur, FPS_COL_VENDOR_REPRESENTED_BY_IDVENDOR).Value = Vendor.DistribuePar(Index).IDTiers
            FPS_REPRESENTED_BY_Sheet1.Cells(LigneDistributeur, FPS_COL_VENDOR_REPRESENTED_BY_CODE).Value = Vendor.DistribuePar(Index).Code
            FPS_REPRESENTED_BY_Sheet1.Cells(LigneDistributeur, FPS_COL_VENDOR_REPRESENTED_BY_NAME).Value = Vendor.DistribuePar(Index).Nom
        Next

        ' The filter counter is adjusted once by the whole count rather than per row.
        AjouteXElementsCompteur(FPS_REPRESENTED_BY_FILTRE_Sheet1, DistribuePar.Count)

        ChangementDistribuePar = True
        Changement = True
    End Sub

    ''' <summary>
    ''' Only the code and name are refreshed from the first entry of the list; the stored IDTiers
    ''' stays as it was.
    ''' </summary>
    Private Sub ModifierDistribuePar(ByVal IndexDistribuePar As Integer, ByVal DistribuePar As ArrayList)
        Dim I, Index, IndexFournisseurActuel As Integer
        Vendor.DistribuePar(IndexDistribuePar).Code = DistribuePar(0)(1)
        Vendor.DistribuePar(IndexDistribuePar).Nom = DistribuePar(0)(2)

        ' On recherche l'index où se trouve l'index du fournisseur dans la FPS_REPRESENTED_BY
        For I = 0 To FPS_REPRESENTED_BY_Sheet1.RowCount - 1
            ' Scans every row, so if several rows held the same index the last match would be
            ' used.
            If FPS_REPRESENTED_BY_Sheet1.Cells(I, FPS_COL_VENDOR_REPRESENTED_BY_INDEX).Value = IndexDistribuePar Then
                Index = I
            End If
        Next

        FPS_REPRESENTED_BY_Sheet1.Cells(Index, FPS_COL_VENDOR_REPRESENTED_BY_CODE).Value = Vendor.DistribuePar(IndexDistribuePar).Code
        FPS_REPRESENTED_BY_Sheet1.Cells(Index, FPS_COL_VENDOR_REPRESENTED_BY_NAME).Value = Vendor.DistribuePar(IndexDistribuePar).Nom

        ' The "distributor for" grid lists vendors by ID, so every row with this distributor's ID
        ' is given the new code and name to keep both grids in step.
        For I = 0 To FPS_DISTRIBUTOR_FOR_Sheet1.RowCount - 1
            If FPS_DISTRIBUTOR_FOR_Sheet1.Cells(I, FPS_COL_VENDOR_DISTRIBUTOR_FOR_IDVENDOR).Value = Vendor.DistribuePar(IndexDistribuePar).IDTiers Then
                FPS_DISTRIBUTOR_FOR_Sheet1.Cells(I, FPS_COL_VENDOR_DISTRIBUTOR_FOR_CODE).Value = Vendor.DistribuePar(IndexDistribuePar).Code
                FPS_DISTRIBUTOR_FOR_Sheet1.Cells(I, FPS_COL_VENDOR_DISTRIBUTOR_FOR_NAME).Value = Vendor.DistribuePar(IndexDistribuePar).Nom
            End If
        Next
    End Sub

    ''' <summary>
    ''' The entry is kept in the array and only its name is cleared, so the indexes stored in the
    ''' grid rows and in EtatsDistribuePar stay aligned with the array.
    ''' </summary>
    Private Sub SupprimerDistribuePar(ByVal index As Integer)
        Vendor.DistribuePar(index).Nom = Nothing
        EtatsDistribuePar(index) = Etat.Change

        ChangementDistribuePar = True
        Changement = True
        ' Decreases the filter counter by one, mirroring the increase made in AjouterDistribuePar.
        AjouteXElementsCompteur(FPS_REPRESENTED_BY_FILTRE_Sheet1, -1)
    End Sub
#End Region

#End Region

#Region "Interface"
    Private Sub CBX_MAIN_ADDRESS_COUNTRY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_MAIN_ADDRESS_COUNTRY.KeyDown
        ' Pressing Delete resets the selection to the combo's first entry (index 0).
        If e.KeyCode = Keys.Delete Then
            CBX_MAIN_ADDRESS_COUNTRY.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_CURRENCY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_CURRENCY.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_CURRENCY.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_DELAY_PAYMENT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Delete Then
            CBX_DELAY_PAYMENT.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_RELIABILITY_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_RELIABILITY.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_RELIABILITY.SelectedIndex = 0
        End If
    End Sub

    Private Sub CBX_VAT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBX_VAT.KeyDown
        If e.KeyCode = Keys.Delete Then
            CBX_VAT.SelectedIndex = 0
        End If
    End Sub

#End Region

#Region "Interface I_MdiDocument"
#Region "Propriétés"
    ''' <summary>
    ''' Exposes the opening mode as an Integer; the setter casts the value to the
    ''' SPM_Core.Module1.ModeOuverture enum.
    ''' </summary>
    Public Property Mode() As Integer
        Get
            Return CInt(ModeOuverture)
        End Get
        Set(ByVal value As Integer)
            ModeOuverture = CType(value, SPM_Core.Module1.ModeOuverture)
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the ID of the vendor held by the form; 0 is the value CreateNew uses for a
    ''' new record.
    ''' </summary>
    Public Property IDTiers() As Integer
        Get
            Return Vendor.IDTiers
        End Get
        Set(ByVal value As Integer)
            Vendor.IDTiers = value
        End Set
    End Property

    Public WriteOnly Property FenetreParent() As System.Windows.Forms.Form
        Set(ByVal value As System.Windows.Forms.Form)
            FenParent = value
        End Set
    End Property

    Public Property GetSetIndexDistributeurDe() As Integer
        Get
            Return IndexVendor
        End Get
        Set(value As Integer)
            IndexVendor = value
        End Set
    End Property

    ''' <summary>
    ''' Typed As Object, so callers must cast the result to CVendor to use its members.
    ''' </summary>
    Public ReadOnly Property GetVendor() As Object
        Get
            Return Vendor
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Saves test vendors numbered debut to fin, each with two sites, two contacts and two
    ''' forwarders. Errors from the save are caught and discarded, so the loop moves on to the next
    ''' number.
    ''' </summary>
    Public Sub EnregistreXFournisseurs(ByVal debut As Integer, ByVal fin As Integer)
        Dim I As Integer
        Dim FNew As CVendor
        For I = debut To fin
            FNew = New CVendor()
            ' The digits are zero-padded to one more than the width of fin. For example, with fin
            ' = 25 the width is 3: I = 7 gets two zeros and gives "F007", and I = 25 gets one zero
            ' and gives "F025".
            FNew.Code = "F" & New String("0"c, Len(fin.ToString()) + 1 - Len(I.ToString())) & I
            FNew.Nom = "Fournisseur " & I
            FNew.IDModePaiement = 1
            FNew.IDDelaisPaiement = 3
            FNew.IDCredibilite = 1
            FNew.IDDevise = 1
            FNew.Remise = CDec("1.45")
            FNew.IDTVA = 2
            FNew.SiteWeb = "http://www." & FNew.Code & ".fr"

            ' Coordonnées principales
            FNew.CoordPrinc = New CCoordonnees()
            FNew.CoordPrinc.Adresse1 = "Adresse principale de " & FNew.Code
            FNew.CoordPrinc.Fax = "Fax " & FNew.Code
            FNew.CoordPrinc.IDPays = 60
            FNew.CoordPrinc.Mail = FNew.Code & "@mail.example"
            FNew.CoordPrinc.Tel = "Tel " & FNew.Code
            FNew.CoordPrinc.Type = "P"c
            FNew.CoordPrinc.Ville = "Ville " & FNew.Code
            FNew.CoordPrinc.ZC = "ZC " & FNew.Code

            ' Sites
            ReDim FNew.CoordSite(1)
            FNew.CoordSite(0) = New CCoordonnees()
            FNew.CoordSite(0).Adresse1 = "Adresse de S1 de " & FNew.Code
            FNew.CoordSite(0).Fax = "Fax S1 " & FNew.Code
            FNew.CoordSite(0).IDPays = 60
            FNew.CoordSite(0).Mail = "S1" & FNew.Code & "@mail.example"
            FNew.CoordSite(0).Tel = "Tel S1 " & FNew.Code
            FNew.CoordSite(0).Type = "F"c
            FNew.CoordSite(0).Ville = "Ville S1 " & FNew.Code
            FNew.CoordSite(0).ZC = "ZC S1 " & FNew.Code
            FNew.CoordSite(0).Defaut = True
            FNew.CoordSite(0).IDDevise = 1
            FNew.CoordSite(0).IDTVA = 2
            FNew.CoordSite(0).NomSite = "Site 1 de " & FNew.Code
            FNew.CoordSite(1) = New CCoordonnees()
            FNew.CoordSite(1).Adresse1 = "Adresse de S2 de " & FNew.Code
            FNew.CoordSite(1).Fax = "Fax S1 " & FNew.Code
            FNew.CoordSite(1).IDPays = 60
            FNew.CoordSite(1).Mail = "S2" & FNew.Code & "@mail.example"
            FNew.CoordSite(1).Tel = "Tel S2 " & FNew.Code
            FNew.CoordSite(1).Type = "F"c
            FNew.CoordSite(1).Ville = "Ville S2 " & FNew.Code
            FNew.CoordSite(1).ZC = "ZC S2 " & FNew.Code
            FNew.CoordSite(1).Defaut = False
            FNew.CoordSite(1).IDDevise = 1
            FNew.CoordSite(1).IDTVA = 2
            FNew.CoordSite(1).NomSite = "Site 2 de " & FNew.Code


            ' Contact
            ReDim FNew.Contact(1)
            FNew.Contact(0) = New CContact()
            FNew.Contact(0).Nom = "C1" & FNew.Code
            FNew.Contact(0).Prenom = "C1"
            FNew.Contact(0).Adresse1 = "Adresse de C1 de " & FNew.Code
            FNew.Contact(0).Fax = "Fax C1 " & FNew.Code
            FNew.Contact(0).IDPays = 60
            FNew.Contact(0).Mail = "C1" & FNew.Code & "@mail.example"
            FNew.Contact(0).Tel = "Tel C1 " & FNew.Code
            FNew.Contact(0).Ville = "Ville C1 " & FNew.Code
            FNew.Contact(0).ZC = "ZC C1 " & FNew.Code
            FNew.Contact(0).Fonction = "Fonction C1 " & FNew.Code
            FNew.Contact(0).Portable = "Portable C1 " & FNew.Code
            FNew.Contact(0).SITA = "SITA C1 " & FNew.Code
            FNew.Contact(0).Note = "Remarque sur C1 " & FNew.Code
            FNew.Contact(0).IDDepartement = 1
            FNew.Contact(0).Defaut = True
            FNew.Contact(1) = New CContact()
            FNew.Contact(1).Nom = "C2" & FNew.Code
            FNew.Contact(1).Prenom = "C2"
            FNew.Contact(1).Adresse1 = "Adresse de C2 de " & FNew.Code
            FNew.Contact(1).Fax = "Fax C2 " & FNew.Code
            FNew.Contact(1).IDPays = 60
            FNew.Contact(1).Mail = "C2" & FNew.Code & "@mail.example"
            FNew.Contact(1).Tel = "Tel C2 " & FNew.Code
            FNew.Contact(1).Ville = "Ville C2 " & FNew.Code
            FNew.Contact(1).ZC = "ZC C2 " & FNew.Code
            FNew.Contact(1).Fonction = "Fonction C2 " & FNew.Code
            FNew.Contact(1).Portable = "Portable C2 " & FNew.Code
            FNew.Contact(1).SITA = "SITA C2 " & FNew.Code
            FNew.Contact(1).Note = "Remarque sur C2 " & FNew.Code
            FNew.Contact(1).IDDepartement = 1
            FNew.Contact(1).Defaut = False

            ' Transitaires
            ReDim FNew.Transitaires(1)
            FNew.Transitaires(0) = New CThird.STransitaire()
            FNew.Transitaires(0).IDTiers = 31
            FNew.Transitaires(0).Defaut = True
            FNew.Transitaires(0).Nom = "Transitaire 1"
            FNew.Transitaires(1) = New CThird.STransitaire()
            FNew.Transitaires(1).IDTiers = 32
            FNew.Transitaires(1).Defaut = False
            FNew.Transitaires(1).Nom = "Transitaire 2"
            Try
                ' The ID returned by the service is written back onto the new object.
                FNew.IDTiers = webVendor.save(FNew, User.IDUser)
            Catch ex As Exception

            End Try
        Next
    End Sub

#Region "Documents"
    ''' <summary>
    ''' Not tied to the interface, unlike the neighbouring properties.
    ''' </summary>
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
    ''' The user is asked only when Changement is set, and the save runs only if they answer Yes.
    ''' </summary>
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        ' Vérifie que les données de la fiche ont étés modifiées et demande une sauvegarde
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Vendor"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
                EnregistreVendor(True)
            End If
        End If
    End Sub


    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub
#End Region

#End Region

#Region "Un champ a t il été modifié ?"
    Private Sub chk_excludeFromStat_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_excludeFromStat.CheckedChanged
        ' While the form is being filled by code, the change flag stays untouched, so loading a
        ' record does not mark it as modified.
        If Not ChargementEnCours Then
            Changement = True
        End If
    End Sub

    Private Sub chk_approved_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chk_approved.CheckedChanged
        If Not ChargementEnCours Then
            Changement = True
        End If

        ' The date picker and approver text follow the box even while loading; only the change
        ' flag is guarded. Checking the box records the current user as approver.
        If chk_approved.Checked Then
            dtp_approved.Enabled = True
            tbx_approvedBy.Text = User.Prenom & " " & User.Nom
        Else
            dtp_approved.Enabled = False
            tbx_approvedBy.Text = ""
        End If
    End Sub

    Private Sub dtp_approved_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtp_approved.ValueChanged
        If Not ChargementEnCours Then
            Changement = True
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Shows this window, or, when another FRM_VENDOR window already shows the same record, brings that one
    ''' forward, disposes this one and returns False. MdiParent must be set first.
    ''' </summary>
    Public Function open() As Boolean
        For Each MDIchild As Form In Me.MdiParent.MdiChildren
            If TypeOf MDIchild Is FRM_VENDOR AndAlso MDIchild IsNot Me Then
                Dim fen As FRM_VENDOR = CType(MDIchild, FRM_VENDOR)
                ' A record with ID 0 (a new vendor) never matches, so each new vendor gets its own
                ' window.
                If Vendor.IDTiers > 0 AndAlso fen.Vendor.IDTiers = Me.Vendor.IDTiers Then
                    ' This window is disposed before the existing one is activated, so the caller
                    ' must not use it after a False result.
                    Me.Dispose()
                    fen.Activate()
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
        ' VerifChampsObligatoires only sets errors and never clears them, so this reset must run
        ' first to remove marks from fields that are now filled.
        ErrorProvider.SetError(TBX_CODE, "")
        ErrorProvider.SetError(TBX_NAME, "")
    End Sub

    ''' <summary>
    ''' The code and the name are compulsory; every missing one is flagged.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        Dim ChampsValides As Boolean = True
        ' Text that is only whitespace counts as missing. Both fields are checked, so both can be
        ' flagged in one pass.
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


    ''' <summary>
    ''' The context menus as the user's rights on this kind of document allow.
    ''' </summary>
    Private Sub InitMenus()
        AppliqueDroitsMenus(Me, eCategories.Category_Vendor)
    End Sub

    ''' <summary>
    ''' A new vendor, shown at once in the main window.
    ''' </summary>
    Public Shared Function CreateNew() As FRM_VENDOR
        Dim frmVendor As New FRM_VENDOR()
        frmVendor.Mode = SPM_Core.Module1.ModeOuverture.Creation
        ' An ID of 0 marks the record as not yet saved, which also keeps open from matching it to
        ' another window.
        frmVendor.IDTiers = 0
        frmVendor.MdiParent = m_MDI
        frmVendor.Show()
        Return frmVendor
    End Function

End Class
