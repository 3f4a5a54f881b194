Imports System.Data.SqlClient
Imports TalvoVia.CGlobalVariables

Partial Public Class CRequisition
    Inherits CCmdClient

#Region "Declaration des variables"

#End Region

#Region "Methodes Privés"

    ''' <summary>
    ''' Ajoute la nouvelle ligne crée suite à un reste à reapprovisionner dans le PO en l'insérant après la dernière ligne du parent
    ''' </summary>
    ''' <param name="indexSaveNewLgnPO">Index auquel ajouter la nouvelle ligne dans le PO</param> 
    ''' <param name="row">Ligne de la DataTable des lignes de commande à traiter</param>
    ''' <param name="PO">Objet PO auquel ajouter le lignes</param>
    ''' <param name="IndexLgnPOARetirer">Liste des index des lignes à ne pas ajouter dans le PO dont l'index est inférieur à la ligne interne à ajouter </param>
    ''' <param name="listReminderToCopy">Liste des ligne de rappel à donc les lignes rappels devront être créées ou trouvée plus tard </param>
    Private Sub ajouteLgnRese(ByVal indexSaveNewLgnPO As Integer, ByRef row As DataRow, ByRef PO As CPO, ByRef IndexLgnPOARetirer As ArrayList, ByRef listReminderToCopy As List(Of List(Of Integer)))
        Dim IDLgnOfRows As Integer = CInt(row.Item("IDLGNCMDFOUREAPPRO"))
        Dim newlisttopass As List(Of Integer)
        ' The new line takes the rank right after its parent at indexSaveNewLgnPO - 1, so this
        ' index must be at least 1. For example, a parent with rank 4 gives the new line rank 5,
        ' and every following line moves up one rank.
        Dim RangLgnToAdd As Integer = PO.Lignes(indexSaveNewLgnPO - 1).Rang + 1 ' Ajout de la nouvelle ligne juste après le parent
        'On boucle et on incrémente toutes les lignes qui sont sous celle à ajouter
        For i As Integer = indexSaveNewLgnPO To PO.Lignes.GetUpperBound(0)
            PO.Lignes(i).Rang += 1
            ' Parent ranks greater than or equal to the new rank are raised, so children follow
            ' their shifted parent.
            If PO.Lignes(i).RangParent >= RangLgnToAdd Then PO.Lignes(i).RangParent += 1
            ' A negative IDLigneReappro holds minus the rank of its parent (see the Else branch
            ' below). Shifted lines therefore go one lower, for example from -5 to -6, so they
            ' keep matching the rank of their shifted parent.
            If PO.Lignes(i).IDLigneReappro < 0 Then PO.Lignes(i).IDLigneReappro -= 1
            ' Any index in the shifted range is dropped from the exclusion list, so those lines
            ' are no longer held back from the PO.
            If IndexLgnPOARetirer.Contains(i) Then IndexLgnPOARetirer.RemoveAt(IndexLgnPOARetirer.IndexOf(i))
        Next
        'On insére une ligne dans le tableau au bon index
        If PO.Lignes Is Nothing Then
            ReDim PO.Lignes(0)
        Else
            ReDim Preserve PO.Lignes(PO.Lignes.GetUpperBound(0) + 1)
        End If
        ' Copying runs from the end backwards so no line is overwritten before it has moved.
        ' Afterwards, slots indexSaveNewLgnPO and indexSaveNewLgnPO + 1 point at the same object
        ' until the slot gets a new CLignePO.
        For i As Integer = PO.Lignes.GetUpperBound(0) To indexSaveNewLgnPO + 1 Step -1
            PO.Lignes(i) = PO.Lignes(i - 1)
        Next
        'Mise à jour de l'index à retirer si l'index est déjà présent dans cette liste car le PO au-dessus doit être décallé
        'pour permettre l'insertion de la nouvelle ligne
        PO.Lignes(indexSaveNewLgnPO) = New CLignePO
        For i As Integer = 0 To IndexLgnPOARetirer.Count - 1
            ' Exclusion indexes at or after the insertion point move by one to follow their lines
            ' into their new slots.
            If IndexLgnPOARetirer(i) >= indexSaveNewLgnPO Then IndexLgnPOARetirer(i) += 1
        Next

        PO.Lignes(indexSaveNewLgnPO).IDLigne = 0
        PO.Lignes(indexSaveNewLgnPO).Rang = RangLgnToAdd
        PO.Lignes(indexSaveNewLgnPO).IDPN = PO.Lignes(indexSaveNewLgnPO - 1).IDPN
        PO.Lignes(indexSaveNewLgnPO).IDCond = PO.Lignes(indexSaveNewLgnPO - 1).IDCond
        PO.Lignes(indexSaveNewLgnPO).IDDevise = PO.Lignes(indexSaveNewLgnPO - 1).IDDevise
        PO.Lignes(indexSaveNewLgnPO).Qte = CDec(row.Item("QTE"))
        ' A positive value links the new line to an existing restocking line. Otherwise, minus the
        ' parent's rank is stored. The parent was not shifted, so a parent at rank 4 gives -4.
        If IDLgnOfRows > 0 Then
            PO.Lignes(indexSaveNewLgnPO).IDLigneReappro = IDLgnOfRows
        Else
            PO.Lignes(indexSaveNewLgnPO).IDLigneReappro = -PO.Lignes(indexSaveNewLgnPO - 1).Rang
        End If
        PO.Lignes(indexSaveNewLgnPO).PrixUnitaire = PO.Lignes(indexSaveNewLgnPO - 1).PrixUnitaire
        PO.Lignes(indexSaveNewLgnPO).IDUOM = PO.Lignes(indexSaveNewLgnPO - 1).IDUOM
        PO.Lignes(indexSaveNewLgnPO).IDStockUOM = PO.Lignes(indexSaveNewLgnPO - 1).IDStockUOM
        PO.Lignes(indexSaveNewLgnPO).IDDepotReception = PO.Lignes(indexSaveNewLgnPO - 1).IDDepotReception
        PO.Lignes(indexSaveNewLgnPO).MaxQte = PO.Lignes(indexSaveNewLgnPO - 1).MaxQte
        PO.Lignes(indexSaveNewLgnPO).MinQte = PO.Lignes(indexSaveNewLgnPO - 1).MinQte
        PO.Lignes(indexSaveNewLgnPO).Selection = PO.Lignes(indexSaveNewLgnPO - 1).Selection
        PO.Lignes(indexSaveNewLgnPO).MOQ = PO.Lignes(indexSaveNewLgnPO - 1).MOQ
        PO.Lignes(indexSaveNewLgnPO).MOV = PO.Lignes(indexSaveNewLgnPO - 1).MOV
        PO.Lignes(indexSaveNewLgnPO).MLV = PO.Lignes(indexSaveNewLgnPO - 1).MLV
        PO.Lignes(indexSaveNewLgnPO).Delais = PO.Lignes(indexSaveNewLgnPO - 1).Delais
        PO.Lignes(indexSaveNewLgnPO).Kit = PO.Lignes(indexSaveNewLgnPO - 1).Kit
        PO.Lignes(indexSaveNewLgnPO).Priorite = CInt(row.Item("PRIORITE"))
        If Not PO.Lignes(indexSaveNewLgnPO - 1).Certif Is Nothing Then PO.Lignes(indexSaveNewLgnPO).Certif = PO.Lignes(indexSaveNewLgnPO - 1).Certif.Copy
        PO.Lignes(indexSaveNewLgnPO).Certif.isFromOtherTable = True

        ' On the same site, the line points straight at the requisition line and ships to the
        ' client. On another site, it points at the line whose IDLGNORIGINE is that requisition
        ' line and ships to the site.
        If PO.IDSite = IDSite Then
            PO.Lignes(indexSaveNewLgnPO).IDLigneReq = CInt(row.Item("IDLGNCMDCLIENT"))
            PO.Lignes(indexSaveNewLgnPO).IDTiersDestination = IDClient
        Else
            ''modif pour le TO
            PO.Lignes(indexSaveNewLgnPO).IDLigneReq = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDLGNORIGINE = " & CInt(row.Item("IDLGNCMDCLIENT")), -1))
            PO.Lignes(indexSaveNewLgnPO).IDTiersDestination = IDSite
            Dim dsLgnCmdFour As DataSet = dbAccess.executeRequeteSelect("SELECT LGNCMDFOUR.IDLGNCMDFOUR, LGNCMDFOUR.IDLGNCMDFOUREAPPRO FROM LGNCMDFOUR WHERE LGNCMDFOUR.IDLGNCMDCLIENT = " & CInt(row.Item("IDLGNCMDCLIENT")), -1)
            ' With one supplier line for the requisition line, that line is the consolidated one.
            ' With two lines, the match on the restocking id picks the consolidated one. With zero
            ' lines or more than two, IDLigneConsol is not set.
            If dsLgnCmdFour.Tables(0).Rows.Count = 1 Then
                PO.Lignes(indexSaveNewLgnPO).IDLigneConsol = CInt(dsLgnCmdFour.Tables(0).Rows(0).Item("IDLGNCMDFOUR"))
            ElseIf dsLgnCmdFour.Tables(0).Rows.Count = 2 Then
                Dim idxNumLgn As Integer
                ' Abs is needed because IDLgnOfRows can be negative here, while the stored
                ' restocking ids are compared by magnitude.
                If dsLgnCmdFour.Tables(0).Rows(0).Item("IDLGNCMDFOUREAPPRO") = Math.Abs(IDLgnOfRows) Then
                    idxNumLgn = 0
                ElseIf dsLgnCmdFour.Tables(0).Rows(1).Item("IDLGNCMDFOUREAPPRO") = Math.Abs(IDLgnOfRows) Then
                    idxNumLgn = 1
                End If
                PO.Lignes(indexSaveNewLgnPO).IDLigneConsol = CInt(dsLgnCmdFour.Tables(0).Rows(idxNumLgn).Item("IDLGNCMDFOUR"))
            End If
        End If
        'added for rappel to create
        newlisttopass = New List(Of Integer)
        ' Each pair is the requisition line id followed by the restocking id. Reminder lines are
        ' later created or found for each pair, so this order must stay the same.
        newlisttopass.Add(PO.Lignes(indexSaveNewLgnPO).IDLigneReq)
        newlisttopass.Add(PO.Lignes(indexSaveNewLgnPO).IDLigneReappro)
        listReminderToCopy.Add(newlisttopass)
    End Sub

    ''' <summary>Ajoute une ligne de réapprovisionnement dans un PO</summary> 
    ''' <param name="indexSaveNewLgnPO">Index auquel ajouter la nouvelle ligne dans le PO</param> 
    ''' <param name="row">Ligne de la DataTable des lignes de commande à traiter</param>
    ''' <param name="PO">Objet PO auquel ajouter le lignes</param>
    ''' <param name="IndexLgnPOARetirer">Liste des index des lignes à ne pas ajouter dans le PO dont l'index est inférieur à la ligne interne à ajouter </param>
    Private Sub ajouteLgnReappro(ByVal indexSaveNewLgnPO As Integer, ByRef row As DataRow, ByRef PO As CPO, ByRef IndexLgnPOARetirer As ArrayList)
        Dim UsedRequisitonLineToCreateReappro As Integer = -1

        'Determine for which line this reappro has been created
        For idx As Integer = 0 To Me.Lignes.GetUpperBound(0)
            ' This finds the requisition line the row belongs to. The product, price and purchase
            ' data below are read from it.
            If Me.Lignes(idx).m_ID = row.Item("IDLGNCMDCLIENT") Then
                UsedRequisitonLineToCreateReappro = idx
                Exit For
            End If
        Next
        Dim RangLgnToAdd As Integer = PO.Lignes(indexSaveNewLgnPO - 1).Rang + 1 ' Ajout de la nouvelle ligne juste après le parent
        'On boucle et on incrémente toutes les lignes qui sont sous celle à ajouter
        For i As Integer = indexSaveNewLgnPO To PO.Lignes.GetUpperBound(0)
            PO.Lignes(i).Rang += 1
            If PO.Lignes(i).RangParent >= RangLgnToAdd Then PO.Lignes(i).RangParent += 1
            If PO.Lignes(i).IDLigneReappro < 0 Then PO.Lignes(i).IDLigneReappro -= 1
            If IndexLgnPOARetirer.Contains(i) Then IndexLgnPOARetirer.RemoveAt(IndexLgnPOARetirer.IndexOf(i))
        Next
        'On insére une ligne dans le tableau au bon index
        If PO.Lignes Is Nothing Then
            ReDim PO.Lignes(0)
        Else
            ReDim Preserve PO.Lignes(PO.Lignes.GetUpperBound(0) + 1)
        End If
        For i As Integer = PO.Lignes.GetUpperBound(0) To indexSaveNewLgnPO + 1 Step -1
            PO.Lignes(i) = PO.Lignes(i - 1)
        Next
        'Mise à jour de l'index à retirer si l'index est déjà présent dans cette liste car le PO au-dessus doit être décallé
        'pour permettre l'insertion de la nouvelle ligne
        PO.Lignes(indexSaveNewLgnPO) = New CLignePO
        For i As Integer = 0 To IndexLgnPOARetirer.Count - 1
            If IndexLgnPOARetirer(i) >= indexSaveNewLgnPO Then IndexLgnPOARetirer(i) += 1
        Next

        ' Unlike ajouteLgnRese, the new line keeps the id of the supplier line it comes from
        ' instead of 0.
        PO.Lignes(indexSaveNewLgnPO).IDLigne = CInt(row.Item("IDLGNCMDFOUR"))
        PO.Lignes(indexSaveNewLgnPO).Rang = RangLgnToAdd
        PO.Lignes(indexSaveNewLgnPO).IDPN = Me.Lignes(UsedRequisitonLineToCreateReappro).IDPN
        PO.Lignes(indexSaveNewLgnPO).IDCond = Me.Lignes(UsedRequisitonLineToCreateReappro).IDCond
        PO.Lignes(indexSaveNewLgnPO).IDDevise = Me.Lignes(UsedRequisitonLineToCreateReappro).IDDeviseAchat
        PO.Lignes(indexSaveNewLgnPO).Qte = CDec(row.Item("QTE"))
        PO.Lignes(indexSaveNewLgnPO).PrixUnitaire = Me.Lignes(UsedRequisitonLineToCreateReappro).PrixUnitaireAchat
        PO.Lignes(indexSaveNewLgnPO).IDUOM = CInt(row.Item("IDUOM"))
        ' A null stock unit or a null receiving depot leaves the default from New CLignePO in
        ' place.
        If Not IsDBNull(row.Item("IDUOMSTOCK")) Then PO.Lignes(indexSaveNewLgnPO).IDStockUOM = CInt(row.Item("IDUOMSTOCK"))
        If Not IsDBNull(row.Item("IDDEPOTRECE")) Then PO.Lignes(indexSaveNewLgnPO).IDDepotReception = CInt(row.Item("IDDEPOTRECE"))
        PO.Lignes(indexSaveNewLgnPO).MaxQte = Me.Lignes(UsedRequisitonLineToCreateReappro).MaxQte
        PO.Lignes(indexSaveNewLgnPO).MinQte = Me.Lignes(UsedRequisitonLineToCreateReappro).MinQte
        PO.Lignes(indexSaveNewLgnPO).Selection = Me.Lignes(UsedRequisitonLineToCreateReappro).Selection
        PO.Lignes(indexSaveNewLgnPO).MOQ = Me.Lignes(UsedRequisitonLineToCreateReappro).MOQAchat
        PO.Lignes(indexSaveNewLgnPO).MOV = Me.Lignes(UsedRequisitonLineToCreateReappro).MOVAchat
        PO.Lignes(indexSaveNewLgnPO).MLV = Me.Lignes(UsedRequisitonLineToCreateReappro).MLVAchat
        PO.Lignes(indexSaveNewLgnPO).Delais = Me.Lignes(UsedRequisitonLineToCreateReappro).DelaisAchat
        PO.Lignes(indexSaveNewLgnPO).Kit = Me.Lignes(UsedRequisitonLineToCreateReappro).Kit
        PO.Lignes(indexSaveNewLgnPO).Priorite = CInt(row.Item("PRIORITE"))
        If Not Me.Lignes(UsedRequisitonLineToCreateReappro).Certif Is Nothing Then PO.Lignes(indexSaveNewLgnPO).Certif = Me.Lignes(UsedRequisitonLineToCreateReappro).Certif.certifConcat
        PO.Lignes(indexSaveNewLgnPO).Certif.isFromOtherTable = True
    End Sub

    ''' <summary>Ajoute une ligne de réapprovisionnement dans un PO</summary> 
    ''' <param name="indexSaveNewLgnPO">Index auquel ajouter la nouvelle ligne dans le PO</param> 
    ''' <param name="row">Ligne de la DataTable des lignes de commande à traiter</param>
    ''' <param name="PO">Objet PO auquel ajouter le lignes</param>
    ''' <param name="IndexLgnPOARetirer">Liste des index des lignes à ne pas ajouter dans le PO dont l'index est inférieur à la ligne interne à ajouter </param>
    Private Sub ajouteLgnReq(ByVal indexSaveNewLgnPO As Integer, ByRef row As DataRow, ByRef PO As CPO, ByRef IndexLgnPOARetirer As ArrayList)
        Dim UsedRequisitonLineToCreateReappro As Integer = -1
        Dim IDUOMVente As Integer
        Dim IDUOMAchat As Integer
        Dim IDUOMDemande As Integer
        Dim ValueUOMVente As Decimal
        Dim ValueUOMAchat As Decimal
        Dim ValueUOMDemande As Decimal
        Dim PrixUnitaire As Decimal

        'Determine for which line this reappro has been created
        For idx As Integer = 0 To Me.Lignes.GetUpperBound(0)
            ' This finds the requisition line the row belongs to. Its units, price and purchase
            ' data feed the new line.
            If Me.Lignes(idx).m_ID = row.Item("IDLGNCMDCLIENT") Then
                UsedRequisitonLineToCreateReappro = idx
                Exit For
            End If
        Next
        Dim RangLgnToAdd As Integer = PO.Lignes(indexSaveNewLgnPO - 1).Rang + 1 ' Ajout de la nouvelle ligne juste après le parent
        'On boucle et on incrémente toutes les lignes qui sont sous celle à ajouter
        For i As Integer = indexSaveNewLgnPO To PO.Lignes.GetUpperBound(0)
            PO.Lignes(i).Rang += 1
            If PO.Lignes(i).RangParent >= RangLgnToAdd Then PO.Lignes(i).RangParent += 1
            If PO.Lignes(i).IDLigneReappro < 0 Then PO.Lignes(i).IDLigneReappro -= 1
            If IndexLgnPOARetirer.Contains(i) Then IndexLgnPOARetirer.RemoveAt(IndexLgnPOARetirer.IndexOf(i))
        Next
        'On insére une ligne dans le tableau au bon index
        If PO.Lignes Is Nothing Then
            ReDim PO.Lignes(0)
        Else
            ReDim Preserve PO.Lignes(PO.Lignes.GetUpperBound(0) + 1)
        End If
        For i As Integer = PO.Lignes.GetUpperBound(0) To indexSaveNewLgnPO + 1 Step -1
            PO.Lignes(i) = PO.Lignes(i - 1)
        Next
        'Mise à jour de l'index à retirer si l'index est déjà présent dans cette liste car le PO au-dessus doit être décallé
        'pour permettre l'insertion de la nouvelle ligne
        PO.Lignes(indexSaveNewLgnPO) = New CLignePO
        For i As Integer = 0 To IndexLgnPOARetirer.Count - 1
            If IndexLgnPOARetirer(i) >= indexSaveNewLgnPO Then IndexLgnPOARetirer(i) += 1
        Next

        IDUOMAchat = Me.Lignes(UsedRequisitonLineToCreateReappro).IDUOMAchat
        IDUOMVente = Me.Lignes(UsedRequisitonLineToCreateReappro).IDUOMVente
        IDUOMDemande = CInt(row.Item("IDUOM"))
        ' Each unit factor is read from the line's unit list. If a unit id appears twice, the last
        ' match wins. A unit that is not found leaves its factor at 0.
        For idx As Integer = 0 To Me.Lignes(UsedRequisitonLineToCreateReappro).UOM.GetUpperBound(0)
            If IDUOMAchat = Me.Lignes(UsedRequisitonLineToCreateReappro).UOM(idx).IDUOM Then ValueUOMAchat = Me.Lignes(UsedRequisitonLineToCreateReappro).UOM(idx).Valeur
            If IDUOMVente = Me.Lignes(UsedRequisitonLineToCreateReappro).UOM(idx).IDUOM Then ValueUOMVente = Me.Lignes(UsedRequisitonLineToCreateReappro).UOM(idx).Valeur
            If IDUOMDemande = Me.Lignes(UsedRequisitonLineToCreateReappro).UOM(idx).IDUOM Then ValueUOMDemande = Me.Lignes(UsedRequisitonLineToCreateReappro).UOM(idx).Valeur
        Next
        ' The purchase price is moved to the requested unit: price / requested factor * purchase
        ' factor. For example, a price of 12 with a requested factor of 12 and a purchase factor
        ' of 1 gives 1. A requested factor of 0 makes the Decimal division throw
        ' DivideByZeroException.
        PrixUnitaire = (Me.Lignes(UsedRequisitonLineToCreateReappro).PrixUnitaireAchat / ValueUOMDemande) * ValueUOMAchat

        PO.Lignes(indexSaveNewLgnPO).IDLigne = CInt(row.Item("IDLGNCMDFOUR"))
        PO.Lignes(indexSaveNewLgnPO).Rang = RangLgnToAdd
        PO.Lignes(indexSaveNewLgnPO).IDPN = Me.Lignes(UsedRequisitonLineToCreateReappro).IDPN
        PO.Lignes(indexSaveNewLgnPO).IDCond = Me.Lignes(UsedRequisitonLineToCreateReappro).IDCond
        PO.Lignes(indexSaveNewLgnPO).IDDevise = Me.Lignes(UsedRequisitonLineToCreateReappro).IDDeviseAchat
        PO.Lignes(indexSaveNewLgnPO).Qte = CDec(row.Item("QTE"))
        PO.Lignes(indexSaveNewLgnPO).PrixUnitaire = PrixUnitaire
        PO.Lignes(indexSaveNewLgnPO).IDUOM = CInt(row.Item("IDUOM"))
        ' A null stock unit leaves the default from New CLignePO in place.
        If Not IsDBNull(row.Item("IDUOMSTOCK")) Then PO.Lignes(indexSaveNewLgnPO).IDStockUOM = CInt(row.Item("IDUOMSTOCK"))

        If Not IsDBNull(row.Item("IDDEPOTRECE")) Then PO.Lignes(indexSaveNewLgnPO).IDDepotReception = CInt(row.Item("IDDEPOTRECE"))
        PO.Lignes(indexSaveNewLgnPO).MaxQte = Me.Lignes(UsedRequisitonLineToCreateReappro).MaxQte
        PO.Lignes(indexSaveNewLgnPO).MinQte = Me.Lignes(UsedRequisitonLineToCreateReappro).MinQte
        PO.Lignes(indexSaveNewLgnPO).Selection = Me.Lignes(UsedRequisitonLineToCreateReappro).Selection
        PO.Lignes(indexSaveNewLgnPO).MOQ = Me.Lignes(UsedRequisitonLineToCreateReappro).MOQAchat
        PO.Lignes(indexSaveNewLgnPO).MOV = Me.Lignes(UsedRequisitonLineToCreateReappro).MOVAchat
        PO.Lignes(indexSaveNewLgnPO).MLV = Me.Lignes(UsedRequisitonLineToCreateReappro).MLVAchat
        PO.Lignes(indexSaveNewLgnPO).Delais = Me.Lignes(UsedRequisitonLineToCreateReappro).DelaisAchat
        PO.Lignes(indexSaveNewLgnPO).Kit = Me.Lignes(UsedRequisitonLineToCreateReappro).Kit
        PO.Lignes(indexSaveNewLgnPO).Priorite = CInt(row.Item("PRIORITE"))
        If Not Me.Lignes(UsedRequisitonLineToCreateReappro).Certif Is Nothing Then PO.Lignes(indexSaveNewLgnPO).Certif = Me.Lignes(UsedRequisitonLineToCreateReappro).Certif.certifConcat
        PO.Lignes(indexSaveNewLgnPO).Certif.isFromOtherTable = True

        ' On the same site, the line points at the requisition line and ships to the client.
        ' Otherwise it points at the line copied from it, whose IDLGNORIGINE is that requisition
        ' line, and ships to the site.
        If PO.IDSite = IDSite Then
            PO.Lignes(indexSaveNewLgnPO).IDLigneReq = CInt(row.Item("IDLGNCMDCLIENT"))
            PO.Lignes(indexSaveNewLgnPO).IDTiersDestination = IDClient
        Else
            ''modif pour le TO
            PO.Lignes(indexSaveNewLgnPO).IDLigneReq = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDLGNORIGINE = " & CInt(row.Item("IDLGNCMDCLIENT")), -1))
            PO.Lignes(indexSaveNewLgnPO).IDTiersDestination = IDSite
            Dim dsLgnCmdFour As DataSet = dbAccess.executeRequeteSelect("SELECT LGNCMDFOUR.IDLGNCMDFOUR, LGNCMDFOUR.IDLGNCMDFOUREAPPRO FROM LGNCMDFOUR WHERE LGNCMDFOUR.IDLGNCMDCLIENT = " & CInt(row.Item("IDLGNCMDCLIENT")), -1)
            If dsLgnCmdFour.Tables(0).Rows.Count = 1 Then
                PO.Lignes(indexSaveNewLgnPO).IDLigneConsol = CInt(dsLgnCmdFour.Tables(0).Rows(0).Item("IDLGNCMDFOUR"))
            ElseIf dsLgnCmdFour.Tables(0).Rows.Count = 2 Then
                Dim idxNumLgn As Integer
                ' With two supplier lines, the consolidated one is the line with no restocking
                ' link (IDLGNCMDFOUREAPPRO = 0).
                If dsLgnCmdFour.Tables(0).Rows(0).Item("IDLGNCMDFOUREAPPRO") = 0 Then
                    idxNumLgn = 0
                ElseIf dsLgnCmdFour.Tables(0).Rows(1).Item("IDLGNCMDFOUREAPPRO") = 0 Then
                    idxNumLgn = 1
                End If
                PO.Lignes(indexSaveNewLgnPO).IDLigneConsol = CInt(dsLgnCmdFour.Tables(0).Rows(idxNumLgn).Item("IDLGNCMDFOUR"))
            End If
        End If
    End Sub

#End Region

End Class
