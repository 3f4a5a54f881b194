' Two private builders take rows that each point, through IDLGNCMDCLIENT and QTE, at a line of the
' current requisition, and carry those lines into another stored document: one into a requisition,
' one into a purchase order. Both load their target through the shared dbAccess and match each row
' to Me.Lignes by m_ID. The requisition builder writes quantity increases straight to the database
' for lines it has already linked, and returns only its new copies. The PO builder writes nothing
' and returns the whole order with its added lines. Two helpers read a column from a DataRow even
' when the row is deleted, and find a PO line by its ID.
Option Strict Off
Option Explicit On

Imports DRADEREX.DALC


Partial Public Class CRequisition
    Inherits CCmdClient

#Region "Champs privés"
#End Region

#Region " ENREGISTREMENT/SUPPRESSION "

#Region " enregistrer "

    ''' <summary>
    ''' Loads requisition IDRequisition, then handles each row by its matching line of Me. If a
    ''' loaded line already has that line as IDLigneReqOrigine, its QTE is raised in the database at
    ''' once. Otherwise a copy is appended in memory. The preloaded lines are removed at the end, so
    ''' the returned object holds only the new copies, still unsaved.
    ''' </summary>
    Private Function SaveModifiedReqInterSite_toPO(ByVal IDRequisition As Integer, ByVal rowLgnPO As ArrayList, ByVal IDUser As Integer) As CRequisition

        Dim csr As New CRequisition
        Dim iRang, iRangPO, iPrio As Integer, IDPO As Integer, IDLigneReqPO As Integer
        Dim tabIndexDel As New ArrayList

        iPrio = 0
        csr.IDCmdClient = IDRequisition
        csr.setAccesBD(dbAccess)
        csr.getInfosGeneral()
        csr.getInfosLigneReq()

        ' Records the index of every preloaded line so those lines can be cut from the result once
        ' new lines have been appended behind them.
        If Not csr.Lignes Is Nothing Then
            For i1 As Integer = 0 To csr.Lignes.GetUpperBound(0)
                tabIndexDel.Add(i1)
            Next
        End If

        ' The client discount comes from INFOSCLIENT, with a DBNull result read as 0. It is handed
        ' to every copied line.
        Dim remiseClientCmd As Integer = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT REMISE FROM INFOSCLIENT WHERE IDTIERS = " & csr.IDClient, -1), 0)

        ' Numbering continues from the last loaded line: its Rang and m_Item seed the rank and
        ' priority counters. Both counters stay 0 when the requisition has no lines.
        If Not csr.Lignes Is Nothing Then
            iRang = csr.Lignes(csr.Lignes.GetUpperBound(0)).Rang
            iPrio = csr.Lignes(csr.Lignes.GetUpperBound(0)).m_Item
        End If

        For Each rowLPO As DataRow In rowLgnPO

            For i As Integer = 0 To Me.Lignes.GetUpperBound(0)
                If rowLPO("IDLGNCMDCLIENT") = Me.Lignes(i).m_ID Then
                    IDLigneReqPO = 0
                    If Not csr.Lignes Is Nothing Then
                        For v As Integer = 0 To csr.Lignes.GetUpperBound(0)
                            If csr.Lignes(v).IDLigneReqOrigine = Me.Lignes(i).m_ID Then
                                IDLigneReqPO = csr.Lignes(v).m_ID
                                Exit For
                            End If
                        Next
                    End If

                    If IDLigneReqPO = 0 Then

                        ' With no lines yet, a one-slot array with an empty slot is created, so
                        ' the test below skips the increment and the first copy gets priority 1.
                        ' Otherwise the IDPO variable is reused to hold the IDPN of the current
                        ' last line.
                        If (csr.Lignes Is Nothing) Then
                            iPrio = 1
                            ReDim csr.Lignes(0)
                        Else
                            IDPO = csr.Lignes(csr.Lignes.GetUpperBound(0)).IDPN
                        End If

                        ' Rank and priority only advance when the part differs from the last
                        ' line's. For example, last line Rang 3 and m_Item 2 with a different IDPN
                        ' gives the copy Rang 4 and priority 3. The same IDPN keeps Rang 3 and
                        ' priority 2.
                        If Not csr.Lignes(0) Is Nothing AndAlso IDPO <> Me.Lignes(i).IDPN Then

                            iPrio = iPrio + 1
                            iRang = iRang + 1

                        End If

                        ' The empty slot left by the first ReDim is filled in place instead of
                        ' growing the array past it.
                        If (csr.Lignes Is Nothing) OrElse csr.Lignes(0) Is Nothing Then
                            ReDim csr.Lignes(0)
                        Else
                            ReDim Preserve csr.Lignes(csr.Lignes.GetUpperBound(0) + 1)
                        End If

                        csr.Lignes(csr.Lignes.GetUpperBound(0)) = New CLigneRequisition
                        csr.Lignes(csr.Lignes.GetUpperBound(0)).CopieContenu(Me.Lignes(i), rowLPO("QTE"), iRang, iPrio, remiseClientCmd)

                        Exit For
                    Else
                        ' The quantity is formatted with the invariant culture, so the SQL literal
                        ' uses a period as decimal separator whatever the current culture.
                        dbAccess.executeRequeteAction("UPDATE LGNCMDCLIENT SET QTE = QTE + " & CDec(rowLPO("QTE")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE IDLGNCMDCLIENT = " & IDLigneReqPO, -1)
                    End If

                End If

            Next i

        Next rowLPO

        ' Removes the preloaded lines from the highest recorded index down, so lower indexes still
        ' point at the same lines after each shift. For example, two loaded lines plus one copy:
        ' removing index 1, then 0, leaves only the copy. When the last element is removed, Lignes
        ' becomes Nothing.
        For i1 As Integer = tabIndexDel.Count - 1 To 0 Step -1
            For j As Integer = tabIndexDel(i1) + 1 To csr.Lignes.GetUpperBound(0)
                csr.Lignes(j - 1) = csr.Lignes(j)
            Next

            If csr.Lignes.GetUpperBound(0) > 0 Then
                ReDim Preserve csr.Lignes(csr.Lignes.GetUpperBound(0) - 1)
            Else
                csr.Lignes = Nothing
            End If

        Next

        Return csr

    End Function

    ''' <summary>
    ''' Loads purchase order IDPO and appends one new CLignePO per row, built from the matching line
    ''' of Me. It uses that line's purchase-side currency, price, UOM, MOQ and lead time, and the
    ''' row's QTE.
    ''' </summary>
    Private Function SaveModifiedPOInterSite_toPO(ByVal IDPO As Integer, ByVal rowLgnPO As ArrayList, ByVal IDUser As Integer) As CPO

        Dim po As New CPO
        Dim iRangPO As Integer
        Dim tabIndexDel As New ArrayList

        po.IDPO = IDPO
        po.setAccesBD(dbAccess)
        po.getPO()

        If Not po.Lignes Is Nothing Then
            For i1 As Integer = 0 To po.Lignes.GetUpperBound(0)
                tabIndexDel.Add(i1)
            Next
        End If

        For Each rowLPO As DataRow In rowLgnPO

            For i As Integer = 0 To Lignes.GetUpperBound(0)

                If rowLPO("IDLGNCMDCLIENT") = Lignes(i).m_ID Then

                    If po.Lignes Is Nothing Then
                        ReDim po.Lignes(0)
                    Else
                        ReDim Preserve po.Lignes(po.Lignes.GetUpperBound(0) + 1)
                    End If

                    po.Lignes(po.Lignes.GetUpperBound(0)) = New CLignePO
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDLigneReq = Lignes(i).m_ID
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDPN = Lignes(i).IDPN
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDCond = Lignes(i).IDCond
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDDevise = Lignes(i).IDDeviseAchat
                    po.Lignes(po.Lignes.GetUpperBound(0)).Qte = rowLPO("QTE")
                    po.Lignes(po.Lignes.GetUpperBound(0)).PrixUnitaire = Lignes(i).PrixUnitaireAchat
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDUOM = Lignes(i).IDUOMAchat

                    ' The receiving depot is the default tiers related to the PO's site with type
                    ' 'D'. It is looked up again for each new line.
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDDepotReception = dbAccess.executeRequeteSelectUnique("SELECT IDTIERS2 FROM RELATIONTIERS WHERE  TYPE = 'D' AND DEFAUT = 1 AND IDTIERS1 = " & po.IDSite, -1)
                    ' Rows whose table has IDLGNCMDFOUREAPPRO take the stock UOM from their parent
                    ' row through the ReapproRese relation, and store the absolute value of that
                    ' ID. Other rows carry IDUOMSTOCK themselves.
                    If rowLPO.Table.Columns.Contains("IDLGNCMDFOUREAPPRO") Then
                        po.Lignes(po.Lignes.GetUpperBound(0)).IDStockUOM = rowLPO.GetParentRow("ReapproRese")("IDUOMSTOCK")
                        po.Lignes(po.Lignes.GetUpperBound(0)).IDLigneReappro = Math.Abs(rowLPO("IDLGNCMDFOUREAPPRO"))
                    Else
                        po.Lignes(po.Lignes.GetUpperBound(0)).IDStockUOM = rowLPO("IDUOMSTOCK")
                    End If


                    po.Lignes(po.Lignes.GetUpperBound(0)).MaxQte = Lignes(i).MaxQte
                    po.Lignes(po.Lignes.GetUpperBound(0)).MinQte = Lignes(i).MinQte
                    po.Lignes(po.Lignes.GetUpperBound(0)).Selection = Lignes(i).Selection
                    po.Lignes(po.Lignes.GetUpperBound(0)).MOQ = Lignes(i).MOQAchat
                    po.Lignes(po.Lignes.GetUpperBound(0)).Delais = Lignes(i).DelaisAchat
                    po.Lignes(po.Lignes.GetUpperBound(0)).RangKitParent = Lignes(i).RangKitParent
                    po.Lignes(po.Lignes.GetUpperBound(0)).Kit = Lignes(i).Kit

                    ' Finds the last earlier line with the same IDPN and IDCond and keeps its
                    ' Rang. A value of 0 means no such line exists.
                    iRangPO = 0
                    For j As Integer = 0 To po.Lignes.GetUpperBound(0) - 1
                        If po.Lignes(j).IDPN = Lignes(i).IDPN AndAlso po.Lignes(j).IDCond = Lignes(i).IDCond Then
                            iRangPO = po.Lignes(j).Rang
                        End If
                    Next

                    If iRangPO <> 0 Then

                        po.Lignes(po.Lignes.GetUpperBound(0)).Rang = iRangPO + 1
                        po.Lignes(po.Lignes.GetUpperBound(0)).Priorite = 2

                        For j As Integer = 0 To po.Lignes.GetUpperBound(0) - 1
                            If po.Lignes(j).Rang > iRangPO Then
                                po.Lignes(j).Rang += 1
                            End If
                        Next

                    Else
                        po.Lignes(po.Lignes.GetUpperBound(0)).Rang = po.Lignes.GetUpperBound(0) + 1
                        po.Lignes(po.Lignes.GetUpperBound(0)).Priorite = 1
                    End If

                    po.Lignes(po.Lignes.GetUpperBound(0)).IDLigneReq = Lignes(i).m_ID
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDTiersDestination = Me.IDClient

                    ' Only the first matching line of Me is used for each row.
                    Exit For

                End If
            Next

        Next rowLPO

        Return po

    End Function

#End Region

#End Region

#Region " EVENEMENTIEL "

#Region " getValeur "

    ''' <summary>
    ''' A deleted row's current values cannot be read, so for such a row the Original version of the
    ''' column is returned.
    ''' </summary>
    Private Function getValeur(ByRef LgnPO As DataRow, ByVal Col As String) As Object
        If LgnPO.RowState = DataRowState.Deleted Then
            Return LgnPO(Col, DataRowVersion.Original)
        Else
            Return LgnPO(Col)
        End If
    End Function

#End Region

#Region " getIndexLgnPO "

    ''' <summary>
    ''' Linear search returning the index of the first line whose IDLigne equals IDLgn. It returns
    ''' -1 when PO has no lines or none matches.
    ''' </summary>
    Private Function getIndexLgnPO(ByVal IDLgn As Integer, ByRef PO As CPO) As Integer

        Dim i As Integer
        Dim result As Integer = -1

        If Not PO.Lignes Is Nothing Then
            For i = 0 To PO.Lignes.GetUpperBound(0)
                If PO.Lignes(i).IDLigne = IDLgn Then
                    result = i
                    Exit For
                End If
            Next
        End If

        Return result

    End Function

#End Region


#End Region

End Class
