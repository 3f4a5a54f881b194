' Part of the request-for-quotation form: it shows or hides context-menu entries from the user's
' category rights, clears and sets the error marker on the number button, and checks the
' compulsory fields before a save. It also manages the spreadsheet sheets. AjouteSheetView adds a
' sheet, formats it through MiseEnFormeSpreadRFQ, gives it the combo columns through
' InitComboSpread, and copies the interaction settings of FPS_RFQ_Sheet1. AfficheNumeroItem can
' then rewrite a sheet's row headers with item numbers and "ALT n" labels.
Imports System.Deployment.Application

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports CrystalDecisions.CrystalReports.Engine

Imports VB = Microsoft.VisualBasic

Imports System.Data.SqlClient
Imports AMS.TOOLS
Imports SPM_Core

Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Declaration des variables"

#End Region

#Region "Contrôles graphiques (Designer)"
#End Region

#Region "Initialisation des menus et contrôles"

#Region "Initialise Menu"
    ''' <summary>
    ''' Each of the three scans stops at the first CATEGORIES row whose LIBELLE matches. When no row
    ''' matches, the related menu items keep the visibility they already had. Add and add-vendor
    ''' both follow the MODIFIER right, and remove follows SUPPRIMER.
    ''' </summary>
    Private Sub InitMenus()
        'Affecte toutes les permissions
        'Category_RFQ
        Dim I As Integer

        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_RFQ" Then
                ' The rights columns are assigned straight to Visible, so they must hold values
                ' convertible to Boolean; a DBNull there raises an InvalidCastException.
                Me.CTXMNU_RFQ_ADD.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                Me.CTXMNU_RFQ_REMOVE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("SUPPRIMER")
                Me.CTXMNU_RFQ_ADDVENDOR.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                Exit For
            End If
        Next I

        'Droit en lecture seule sur PN
        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PN" Then
                Me.CTXMNU_RFQ_VIEW_PN.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                Exit For
            End If
        Next I

        'Droit en lecture seule sur PO
        For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PO" Then
                Me.CTXMNU_RFQ_VIEW_PO.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                Exit For
            End If
        Next I
    End Sub
#End Region

#Region "InitErrorProvider"
    Private Sub InitErrorProvider()
        ' Setting an empty message removes any error icon left on the number button by
        ' VerifChampsObligatoires.
        ErrorProvider.SetError(BTN_NUMBER, "")
    End Sub
#End Region

#End Region

#Region "Routine de vérification des champs obligatoires"
    ''' <summary>
    ''' Both checks always run, so a missing number and a missing vendor are reported in the same
    ''' pass. The function returns True only when both pass.
    ''' </summary>
    Private Function VerifChampsObligatoires() As Boolean
        'Déclaration des variables
        Dim VerifFamille As Boolean = True
        Dim VerifLibelle As Boolean = True

        'Vérifie que les champs obligatoires sont remplis
        'NUMERO
        If TBX_NUMBER.Text = "" Then
            ErrorProvider.SetError(BTN_NUMBER, ressource.GetString("Various_FieldCompulsory"))
            VerifFamille = False
        End If

        'Affiche message d'erreur si aucun fournisseur n'est sélectionné
        If TAB_RFQ.TabPages.Count = 1 Then
            MessageBox.Show(ressource.GetString("Error_SelectVendor"), ressource.GetString("Title_RFQ"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            VerifLibelle = False
        End If

        'Positionne l'onglet général par défaut
        If Not VerifFamille Or Not VerifLibelle Then TAB_RFQ.SelectedTab = TAB_MASTER

        Return VerifFamille And VerifLibelle
    End Function
#End Region

#Region "Routine icones"
    Private Sub AfficheIcones()
        AjouteIcones(Me.CTXMNU_RFQ, MenuExtender1)
    End Sub
#End Region

#Region "AfficheNumeroItem"
    ''' <summary>
    ''' Only visible rows are numbered; hidden rows change no counter. A non-split row passing
    ''' LignePrincipale gets a bold, left-aligned number. That number increases only when its IDPN
    ''' or COND differs from the previous numbered main row. For example, main rows (P1,C1),
    ''' (P1,C1), (P2,C1) are shown as 1, 1, 2. Non-split rows passing LigneInterchange under it get
    ''' italic, right-aligned "ALT n" labels that restart at each main row. Rows matching neither
    ''' test keep their header unchanged.
    ''' </summary>
    Private Sub AfficheNumeroItem(ByRef SheetView As FarPoint.Win.Spread.SheetView)
        Dim Compteur, CompteurInterchangeable, IndexPrincipale, IndexInterchangeable As Integer

        Compteur = 0
        CompteurInterchangeable = 0
        IndexPrincipale = -1
        IndexInterchangeable = -1

        For I As Integer = 0 To SheetView.RowCount - 1
            If SheetView.Rows(I).Visible = True Then
                If LignePrincipale(I, SheetView) And Not LigneSplit(I, SheetView) Then
                    CompteurInterchangeable = 0
                    If Not IndexPrincipale = -1 Then
                        If SheetView.Cells(IndexPrincipale, SAVE_FPS_COL_RFQ_IDPN).Value <> SheetView.Cells(I, SAVE_FPS_COL_RFQ_IDPN).Value Or SheetView.Cells(IndexPrincipale, SAVE_FPS_COL_RFQ_COND).Value <> SheetView.Cells(I, SAVE_FPS_COL_RFQ_COND).Value Then
                            Compteur += 1
                        End If
                    Else
                        Compteur += 1
                    End If
                    ' An existing button header is reused by changing its text. Any other header
                    ' type is replaced by a new cell type from getRowHeader.
                    If TypeOf SheetView.RowHeader.Cells(I, 0).CellType Is ButtonCellType Then
                        CType(SheetView.RowHeader.Cells(I, 0).CellType, ButtonCellType).Text = Compteur
                    Else
                        SheetView.RowHeader.Cells(I, 0).CellType = getRowHeader(Compteur, Nothing)
                    End If
                    SheetView.RowHeader.Cells(I, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                    SheetView.RowHeader.Cells(I, 0).Font = New Font(SheetView.RowHeader.DefaultStyle.Font, FontStyle.Bold)
                    ' Clearing the alternate index makes the first alternate after each main row
                    ' always start at ALT 1.
                    IndexPrincipale = I
                    IndexInterchangeable = -1
                Else
                    If LigneInterchange(I, SheetView) And Not LigneSplit(I, SheetView) Then
                        If Not IndexInterchangeable = -1 Then
                            If SheetView.Cells(IndexInterchangeable, SAVE_FPS_COL_RFQ_IDPN).Value <> SheetView.Cells(I, SAVE_FPS_COL_RFQ_IDPN).Value Or SheetView.Cells(IndexInterchangeable, SAVE_FPS_COL_RFQ_COND).Value <> SheetView.Cells(I, SAVE_FPS_COL_RFQ_COND).Value Then
                                CompteurInterchangeable += 1
                            End If
                        Else
                            CompteurInterchangeable += 1
                        End If
                        If TypeOf SheetView.RowHeader.Cells(I, 0).CellType Is ButtonCellType Then
                            CType(SheetView.RowHeader.Cells(I, 0).CellType, ButtonCellType).Text = "ALT " & CompteurInterchangeable
                        Else
                            SheetView.RowHeader.Cells(I, 0).CellType = getRowHeader("ALT " & CompteurInterchangeable, Nothing)
                        End If
                        SheetView.RowHeader.Cells(I, 0).HorizontalAlignment = CellHorizontalAlignment.Right
                        SheetView.RowHeader.Cells(I, 0).Font = New Font(SheetView.RowHeader.DefaultStyle.Font, FontStyle.Italic)
                        IndexInterchangeable = I
                    End If
                End If
            End If
        Next
    End Sub
#End Region

#Region "AjouteSheetView"
    ''' <summary>
    ''' Returns the index of the new sheet within FPS_RFQ.Sheets, for use by the caller.
    ''' </summary>
    Private Function AjouteSheetView(ByVal Name As String) As Integer
        'Ajoute une feuille
        Dim SheetView As New SheetView(Name)
        Dim NewSheet As Integer

        NewSheet = FPS_RFQ.Sheets.Add(SheetView)

        'Mise en forme
        MiseEnFormeSpreadRFQ(FPS_RFQ.Sheets(NewSheet))

        'Initialise les controles
        InitComboSpread(FPS_RFQ.Sheets(NewSheet))

        ' These settings are copied from the designer's first sheet, so added sheets select and
        ' edit the same way it does.
        FPS_RFQ.Sheets(NewSheet).OperationMode = FPS_RFQ_Sheet1.OperationMode
        FPS_RFQ.Sheets(NewSheet).SelectionPolicy = FPS_RFQ_Sheet1.SelectionPolicy
        FPS_RFQ.Sheets(NewSheet).SelectionUnit = FPS_RFQ_Sheet1.SelectionUnit

        Return NewSheet

    End Function
#End Region

#Region "InitComboSpread"
    ''' <summary>
    ''' Each call assigns the same three combo objects held by the form. Every sheet set up this way
    ''' therefore shares them, and a change to a combo's item list shows on all of those sheets.
    ''' </summary>
    Private Sub InitComboSpread(ByVal SheetView As FarPoint.Win.Spread.SheetView)
        'Affecte le type de contrôle sur la cellule
        SheetView.Columns(SAVE_FPS_COL_RFQ_CURRENCY).CellType = Me.ComboSpreadRFQCurrency
        SheetView.Columns(SAVE_FPS_COL_RFQ_COND).CellType = Me.ComboSpreadRFQCond
        SheetView.Columns(SAVE_FPS_COL_RFQ_LEADTIMEUNIT).CellType = Me.ComboSpreadRFQLeadTimeUnit
    End Sub
#End Region

End Class
