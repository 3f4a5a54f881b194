' Renumbers the item numbers of quotation lines shown in the FPS_PN spread, either for one group
' or for every group from a chosen one onward. A group starts at a main row and runs over the rows
' that share its part id or follow its interchange rows. RenumeroItem walks one group, writes the
' number into the in-memory quotation lines and returns the row where the next group begins, which
' RenumeroItemSince uses to chain groups with increasing numbers. The context-menu handlers open a
' dialog that picks the number and the mode, then flag the change and redisplay.
Imports TalvoVia

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form

#Region "declarations"


    '============== pour renumerotation sur plusieurs lignes=========

#End Region

#Region "renumerotation"
#Region "context menu"

    ''' <summary>
    ''' Works on the first selected group row. The dialog starts with that row's current item
    ''' number. When the dialog is accepted, the checkbox picks between renumbering every group from
    ''' this row to the end of the sheet and renumbering this group only. SetChangement and
    ''' AfficheNumerosItem then flag the change and redisplay the numbers.
    ''' </summary>
    Private Sub ModifiNumeroItem()
        Using f As New FRM_ItemQTN
        Dim IdxSprd As Integer = GetFirstSelectedGroupeLine_SpreadIndex()
        Dim nr As Integer = GetNrItem(IdxSprd)


        If IdxSprd = -1 Then
            Throw New Exception("bug dans ModifiNumeroItem")
        End If

        f.Load(nr)
        f.ShowDialog()
        If f.DialogResult <> DialogResult.OK Then
            Exit Sub
        End If

        If f.CHX_RECOMPUTE_ALL_LINES.Checked Then
            RenumeroItemSince(IdxSprd, CInt(f.TBX_NUMBER_ITEM.Text))
        Else
            RenumeroItem(IdxSprd, CInt(f.TBX_NUMBER_ITEM.Text))
        End If
        SetChangement()

        'affiche les nouveau numeros d'item
        AfficheNumerosItem(FPS_PN.ActiveSheet)

        End Using
    End Sub

    Private Sub CTXMNU_QUOTATION_ITEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_ITEM.Click
        ModifiNumeroItem()
    End Sub
    Private Sub CTXMNU_QUOTATION_UNKNOWNPN_ITEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_QUOTATION_UNKNOWNPN_ITEM.Click
        ModifiNumeroItem()
    End Sub

#End Region

#Region "algorithme de renumerotation"

    ''' <summary>
    ''' Holds a start row and an item number so the first RenumeroItemSince overload can receive
    ''' both in one object.
    ''' </summary>
    Private Class ValeurpourNrItem
        Public m_IndexPremierNouvelleLigne As Integer
        Public m_NrItemDernireLigne As Integer
    End Class

    Private Function RenumeroItemSince(ByVal val As ValeurpourNrItem, Optional ByVal flagAfficheNrItem As Boolean = False)
        Return RenumeroItemSince(val.m_IndexPremierNouvelleLigne, val.m_NrItemDernireLigne, flagAfficheNrItem)
    End Function

    ''' <summary>
    ''' Gives each group its own number, counting up from NrItem, and returns how many groups it
    ''' numbered. For example, if the groups start at rows 3, 5 and 6 and NrItem is 5, they get 5, 6
    ''' and 7, then RenumeroItem returns -1 and the result is 3.
    ''' </summary>
    Private Function RenumeroItemSince(ByVal idxspread As Integer, ByVal NrItem As Integer, Optional ByVal flagAfficheNrItem As Boolean = False) As Integer

        Dim variantes As Integer = 0
        Do
            idxspread = RenumeroItem(idxspread, NrItem)
            NrItem += 1
            variantes += 1
        Loop While idxspread > 0

        If flagAfficheNrItem Then
            AfficheNrItemDansTab()
        End If
        Return variantes
    End Function

    ''' <summary>
    ''' renumerote une ligne et ces interchanges sans affiche 
    ''' </summary>
    Private Function RenumeroItem(ByVal idxspread As Integer, ByVal NrItem As Integer) As Integer

        ' Reads from the first sheet whatever sheet is active; the row must be a main row or an
        ' exception is raised.
        Dim sh As FarPoint.Win.Spread.SheetView = FPS_PN.Sheets(0)

        ' sur asie il y a des devis vides: donc pas de numero item pr ligne 0
        If idxspread >= sh.RowCount Then
            Return -1
        End If

        Dim index_ligne As Integer
        Dim valpourTestIntercha As Object
        Dim IdCondLigneOrigine As Object

        If IsLignePrincipale(idxspread, FPS_PN.Sheets(0)) = False Then
            Throw New Exception("BUG DANS RenomeItem")
        End If

        ' Keeps the part id and condition id of the main row as the reference for the rest of the
        ' group.
        valpourTestIntercha = sh.Cells(idxspread, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value()
        IdCondLigneOrigine = sh.Cells(idxspread, SAVE_FPS_COL_QUOTATION_PN_IDCOND).Value()

        Do


            ' on en deux lots pour pouvoir travailler en memoire
            index_ligne = CInt(sh.Cells(idxspread, SAVE_FPS_COL_QUOTATION_PN_INDEX).Value)

            ' The same part seen again with another condition id, on a row that is not an
            ' interchange, is a new main row, so the group ends before it.
            If sh.Cells(idxspread, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value = valpourTestIntercha _
                    And sh.Cells(idxspread, SAVE_FPS_COL_QUOTATION_PN_IDCOND).Value <> IdCondLigneOrigine And IsLigneInterchange(idxspread, FPS_PN.Sheets(0)) = False Then ' cest un nouvelle ligne principle
                Return idxspread
            End If
            ' An interchange row becomes the new reference, so the rows after it are compared with
            ' the interchange's part.
            If IsLigneInterchange(idxspread, FPS_PN.Sheets(0)) Then
                valpourTestIntercha = sh.Cells(idxspread, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value()
            End If

            If sh.Cells(idxspread, SAVE_FPS_COL_QUOTATION_PN_IDPN).Value <> valpourTestIntercha Then
                Return idxspread
            End If

            ' A negative index means the row has no quotation line behind it, so nothing is
            ' written or marked changed for it.
            If index_ligne >= 0 Then
                ' ' sur asie il y a des devis vides: donc pas de numero item pr ligne 0
                EtatsLignes(index_ligne) = Etat.Change
                CType(Quotation.Lignes(index_ligne), CLigneDevisClient).m_Item = NrItem.ToString 'stockage en memoire seulement le numero var
            End If


            idxspread += 1
            If idxspread >= sh.RowCount Then
                Return -1
            End If
            ' A reference part id of zero or less makes a group of a single row.
            If valpourTestIntercha <= 0 Then
                Return idxspread
            End If

        Loop While 0 < 1


    End Function

    ''' <summary>
    ''' Numbers the whole sheet from row 0, starting at 1.
    ''' </summary>
    Private Sub recalculNroitem()
        RenumeroItemSince(0, 1)
    End Sub

#End Region
#End Region

#Region "evenement non utilisé"
    ''' <summary>
    ''' Forwards to the add-part handler with the same arguments.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_UNKNOWNPN_INSETPN_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CTXMNU_QUOTATION_ADDPN_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Forwards to the add handler with the same arguments.
    ''' </summary>
    Private Sub CTXMNU_QUOTATION_UNKNOWNPN_SEARCHANDINSERTPN_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        CTXMNU_QUOTATION_ADD_Click(sender, e)
    End Sub
#End Region

#Region "methode inutilisee"
    Public Delegate Sub ModeOuvertureChangedEventHandler()
#End Region

#Region "3F"

    '-----------------------------------------------------------------
    'Nom : mnu_setAlternate_Click         
    'Date de création : 20/04/2010
    '-----------------------------------------------------------------
    Private Sub mnu_setAlternate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_setAlternate.Click
        ' Marks the selection as an alternate special case.
        SetCasPartculier(CLigneDevisClient.TypeCasParticulier.alternate)
    End Sub
#End Region

#Region "Avertissements"

    ''' <summary>
    ''' Pairs a spread row index with the warning text for that row.
    ''' </summary>
    Private Class CAvertissement
        Public idLigneSpread As Integer
        Public avertissement As String

        Public Sub New(ByVal idLigneSpread As Integer, ByVal avertissement As String)
            Me.idLigneSpread = idLigneSpread
            Me.avertissement = avertissement
        End Sub
    End Class

#End Region
End Class
