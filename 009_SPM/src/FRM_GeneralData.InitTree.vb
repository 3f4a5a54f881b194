' Builds the navigation tree of the general data form from the current user's rights. InitArbre
' reads the CATEGORIES table of DroitsUtilisateur to find the general data category. It then reads
' the DROITS table and turns each right of that category the user may consult into one or two leaf
' nodes, placed under a fixed set of group nodes. Leaf text comes from the resource manager, while
' the Tag holds the resource key. Only groups that received at least one leaf are appended to
' TREE_GENERAL_DATA, which is never cleared here, so a second call adds a second set of groups.
Imports System.Windows.Forms
Imports SPM_Core.Module1
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.InputMap

Partial Public Class FRM_GeneralData
    Inherits System.Windows.Forms.Form

#Region "Method Form"
    ''' <summary>
    ''' Walks DroitsUtilisateur twice: first CATEGORIES to get the category id, then DROITS to pick
    ''' the rights carrying that id. Every group node is created up front but attached to the
    ''' control only at the end, once it is known whether it received children.
    ''' </summary>
    Private Sub InitArbre()
        ' Id of the general data category. It stays at the Integer default of 0 if no CATEGORIES
        ' row matches, and the second loop then picks only DROITS rows whose IDCATEGORIE compares
        ' equal to 0.
        Dim nmenu As Integer
        ' Scratch variable for each leaf. It is assigned a fresh TreeNode before every Add, so no
        ' node instance ends up under two parents.
        Dim arborescenceGDTmp As TreeNode
        ' Group nodes get translated text but no Tag, unlike the leaves, so in the finished tree a
        ' Tag of Nothing marks a group rather than an entry.
        Dim FinancialDataNode As New TreeNode(ressource.GetString("Node_FinancialData"))
        Dim PartNumberNode As New TreeNode(ressource.GetString("Node_PartNumber"))
        Dim ThirdNode As New TreeNode(ressource.GetString("Node_Third"))
        Dim StockNode As New TreeNode(ressource.GetString("Node_Stock"))
        Dim DocTypeNode As New TreeNode(ressource.GetString("Node_DocType"))
        Dim VariousDocNode As New TreeNode(ressource.GetString("Node_VariousDoc"))
        Dim RepairNode As New TreeNode(ressource.GetString("Node_Repair"))
        Dim MiscellaneousNode As New TreeNode(ressource.GetString("Node_Miscellaneous"))
        Dim ReceiptDeliveryNode As New TreeNode(ressource.GetString("Node_ReceiptDelivery"))

        ' nbcateg is the last valid row index of CATEGORIES, and i walks it from 0.
        Dim nbcateg, i As Integer

        ' An empty CATEGORIES table gives -1 here, so the loop body never runs and nmenu keeps 0.
        nbcateg = DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

        'On détermine la catégorie Données géneralie
        For i = 0 To nbcateg
            ' Categories are matched by their LIBELLE key rather than by a fixed id, so the id of
            ' the general data category is looked up at run time.
            If Not DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_GeneralData" Then Continue For
            ' CType throws if IDDROITACCES cannot become an Integer, for example when the column
            ' holds DBNull.
            nmenu = CType(DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("IDDROITACCES"), Integer)
            ' The first matching row wins. A later duplicate Category_GeneralData row is never
            ' read, so its id plays no part.
            Exit For
        Next

        'On affiche les sous menu si c'est visible
        For j As Integer = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
            ' Only rights belonging to the general data category are considered. Rows of other
            ' categories are skipped whatever their LIBELLE.
            If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("IDCATEGORIE") = nmenu Then
                ' Dispatches on the right's LIBELLE key, and there is no Case Else, so an unknown
                ' key adds nothing. Leaves appear in the row order of DROITS, not in the order of
                ' these branches. Two matching rows with the same LIBELLE would add the same leaf
                ' twice.
                Select Case DroitsUtilisateur.Tables("DROITS").Rows(j).Item("LIBELLE")
                    Case "Right_Currency"
                        ' Every branch follows this pattern: the CONSULTER flag of the row decides
                        ' whether the leaf is created at all. A right that cannot be consulted
                        ' leaves no node, so an unconsultable entry is absent from the tree rather
                        ' than shown disabled.
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Currency"))
                            ' The Tag receives the same resource key used for the Text, giving
                            ' each leaf an identifier that does not change with the language of
                            ' the loaded resources.
                            arborescenceGDTmp.Tag = "Node_Currency"
                            FinancialDataNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_ModePayment"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_ModePayment"))
                            arborescenceGDTmp.Tag = "Node_ModePayment"
                            FinancialDataNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_DelayPayment"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_DelayPayment"))
                            arborescenceGDTmp.Tag = "Node_DelayPayment"
                            FinancialDataNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_VAT"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_VAT"))
                            arborescenceGDTmp.Tag = "Node_VAT"
                            FinancialDataNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' Cost closes the financial group, which gathers currency, payment mode,
                    ' payment delay, VAT and cost.
                    Case "Right_Cost"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Cost"))
                            arborescenceGDTmp.Tag = "Node_Cost"
                            FinancialDataNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' The part-number group collects the most rights. Besides these consecutive
                    ' branches, Characteristic, MilSpec, NATOSpec, OtherSpec, CustomTariffHeading,
                    ' Documentation, ImportLicence, ATAChapter and CertifPN further down also add
                    ' to PartNumberNode.
                    Case "Right_Family"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Family"))
                            arborescenceGDTmp.Tag = "Node_Family"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_Description"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Description"))
                            arborescenceGDTmp.Tag = "Node_Description"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_Maintenance"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            ' The node key Node_MaintenanceAction differs from the right name
                            ' Right_Maintenance, so a lookup by Tag must use the Node_ key, not
                            ' the right's LIBELLE.
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_MaintenanceAction"))
                            arborescenceGDTmp.Tag = "Node_MaintenanceAction"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_TypeAlternate"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_TypeAlternate"))
                            arborescenceGDTmp.Tag = "Node_TypeAlternate"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_RelationTypeAlternate"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_RelationTypeAlternate"))
                            arborescenceGDTmp.Tag = "Node_RelationTypeAlternate"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_Cond"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Cond"))
                            arborescenceGDTmp.Tag = "Node_Cond"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_UOM"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_UOM"))
                            arborescenceGDTmp.Tag = "Node_UOM"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_Effectivity"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Effectivity"))
                            arborescenceGDTmp.Tag = "Node_Effectivity"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If

                    ' Reliability is placed under the third-party group, not under part numbers.
                    Case "Right_Reliability"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Reliability"))
                            arborescenceGDTmp.Tag = "Node_Reliability"
                            ThirdNode.Nodes.Add(arborescenceGDTmp)
                        End If

                    Case "Right_Department"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Department"))
                            arborescenceGDTmp.Tag = "Node_Department"
                            ThirdNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' One right yields two leaves. Both the certification type and the
                    ' certification code entries appear under ThirdNode, or neither does.
                    Case "Right_Certification"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_CertifType"))
                            arborescenceGDTmp.Tag = "Node_CertifType"
                            ThirdNode.Nodes.Add(arborescenceGDTmp)
                            ' The variable is pointed at a new node before the second Add. Reusing
                            ' the first node here would try to insert an already parented node.
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_CertifCode"))
                            arborescenceGDTmp.Tag = "Node_CertifCode"
                            ThirdNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_CustomerCategory"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_CustomerCategory"))
                            arborescenceGDTmp.Tag = "Node_CustomerCategory"
                            ThirdNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_VendorCategory"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_VendorCategory"))
                            arborescenceGDTmp.Tag = "Node_VendorCategory"
                            ThirdNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' Location is the only right feeding StockNode, so the stock group appears
                    ' exactly when this right is consultable.
                    Case "Right_Location"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Location"))
                            arborescenceGDTmp.Tag = "Node_Location"
                            StockNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' Country goes to the miscellaneous group, together with MiscParam, Comment
                    ' and Tray below.
                    Case "Right_Country"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Country"))
                            arborescenceGDTmp.Tag = "Node_Country"
                            MiscellaneousNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_DocType"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then

                        End If
                    ' Incoterms is the only right that adds to VariousDocNode, so that group shows
                    ' only when this right is consultable.
                    Case "Right_Incoterms"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Incoterms"))
                            arborescenceGDTmp.Tag = "Node_Incoterms"
                            VariousDocNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_MiscParam"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_MiscParam"))
                            arborescenceGDTmp.Tag = "Node_MiscParam"
                            MiscellaneousNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_Comment"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            ' The right is Right_Comment but the node key is plural,
                            ' Node_Comments, and the same holds for Right_Tray and Node_Trays.
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Comments"))
                            arborescenceGDTmp.Tag = "Node_Comments"
                            MiscellaneousNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_Tray"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Trays"))
                            arborescenceGDTmp.Tag = "Node_Trays"
                            MiscellaneousNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' The check list right creates two leaves under the receipt and delivery
                    ' group, keyed Node_Receiving and Node_Final, neither of which matches the
                    ' right's name.
                    Case "Right_CheckList"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Receiving"))
                            arborescenceGDTmp.Tag = "Node_Receiving"
                            ReceiptDeliveryNode.Nodes.Add(arborescenceGDTmp)
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Final"))
                            arborescenceGDTmp.Tag = "Node_Final"
                            ReceiptDeliveryNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' Job is the only right feeding RepairNode, so the repair group depends on
                    ' this one row alone.
                    Case "Right_Job"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Job"))
                            arborescenceGDTmp.Tag = "Node_Job"
                            RepairNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' Characteristic and the specification rights that follow all land under
                    ' PartNumberNode, after whatever part-number leaves earlier rows already
                    ' added.
                    Case "Right_Characteristic"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Characteristic"))
                            arborescenceGDTmp.Tag = "Node_Characteristic"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_MilSpec"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_MilSpec"))
                            arborescenceGDTmp.Tag = "Node_MilSpec"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_NATOSpec"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_NATOSpec"))
                            arborescenceGDTmp.Tag = "Node_NATOSpec"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_OtherSpec"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_OtherSpec"))
                            arborescenceGDTmp.Tag = "Node_OtherSpec"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_CustomTariffHeading"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_CustomTariffHeading"))
                            arborescenceGDTmp.Tag = "Node_CustomTariffHeading"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_Documentation"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Documentation"))
                            arborescenceGDTmp.Tag = "Node_Documentation"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_ImportLicence"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_ImportLicence"))
                            arborescenceGDTmp.Tag = "Node_ImportLicence"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_ATAChapter"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_ATAChapter"))
                            arborescenceGDTmp.Tag = "Node_ATAChapter"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' CertifPN adds a certification leaf and a trace leaf together.
                    ' Node_Certification here is a part-number entry, distinct from
                    ' Node_CertifType and Node_CertifCode under the third-party group.
                    Case "Right_CertifPN"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Certification"))
                            arborescenceGDTmp.Tag = "Node_Certification"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_Trace"))
                            arborescenceGDTmp.Tag = "Node_Trace"
                            PartNumberNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    ' Receipt type and delivery type share the receipt and delivery group with the
                    ' two check list leaves. Their relative order follows the DROITS rows.
                    Case "Right_ReceiptType"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_ReceiptType"))
                            arborescenceGDTmp.Tag = "Node_ReceiptType"
                            ReceiptDeliveryNode.Nodes.Add(arborescenceGDTmp)
                        End If
                    Case "Right_DeliveryType"
                        If DroitsUtilisateur.Tables("DROITS").Rows(j).Item("CONSULTER") Then
                            arborescenceGDTmp = New TreeNode(ressource.GetString("Node_DeliveryType"))
                            arborescenceGDTmp.Tag = "Node_DeliveryType"
                            ReceiptDeliveryNode.Nodes.Add(arborescenceGDTmp)
                        End If

                End Select
            End If
        Next

        ' Groups are attached in this fixed order, independent of their declaration order and of
        ' the row order. GetNodeCount(False) counts only direct children, so a group appears as
        ' soon as one leaf was added under it.
        If FinancialDataNode.GetNodeCount(False) > 0 Then TREE_GENERAL_DATA.Nodes.Add(FinancialDataNode)
        If PartNumberNode.GetNodeCount(False) > 0 Then TREE_GENERAL_DATA.Nodes.Add(PartNumberNode)
        If ThirdNode.GetNodeCount(False) > 0 Then TREE_GENERAL_DATA.Nodes.Add(ThirdNode)
        If StockNode.GetNodeCount(False) > 0 Then TREE_GENERAL_DATA.Nodes.Add(StockNode)
        If DocTypeNode.GetNodeCount(False) > 0 Then TREE_GENERAL_DATA.Nodes.Add(DocTypeNode)
        If VariousDocNode.GetNodeCount(False) > 0 Then TREE_GENERAL_DATA.Nodes.Add(VariousDocNode)
        If ReceiptDeliveryNode.GetNodeCount(False) > 0 Then TREE_GENERAL_DATA.Nodes.Add(ReceiptDeliveryNode)
        If MiscellaneousNode.GetNodeCount(False) > 0 Then TREE_GENERAL_DATA.Nodes.Add(MiscellaneousNode)
        ' A group left without consultable rights is never inserted into the control, so any code
        ' looking one up in TREE_GENERAL_DATA must allow for its absence.
        If RepairNode.GetNodeCount(False) > 0 Then TREE_GENERAL_DATA.Nodes.Add(RepairNode)
    End Sub
#End Region

End Class
