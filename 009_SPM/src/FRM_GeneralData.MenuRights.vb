' Decides which entries of the general-data tree's context menu are shown for the selected node,
' based on the current user's rights. InitMenus first finds the id of the general-data category in
' the CATEGORIES table of DroitsUtilisateur. It then picks a right label from the node's Tag,
' finds the DROITS row for that category and label, and copies its delete, modify and create flags
' onto CTXMNU_DEL, CTXMNU_MODIFY and CTXMNU_NEW. CTXMNU_GENERATOR can only appear for location
' nodes and CTXMNU_VISIBLE only for country nodes, while miscellaneous-parameter nodes show
' nothing. DroitsUtilisateur is only read here, and MiseEnFormeMenu receives the menu only after
' every Visible flag is settled.
Imports SPM.Studies.Methodo
Imports TalvoVia
Imports SPM_Core

Partial Public Class FRM_GeneralData
    Inherits Form

#Region "MISE EN FORME ARBRE"

    'Gestion du menu en fonction des droits de l'utilisateur
    Private Sub InitMenus()

        ' Stays 0, the Integer default, when no CATEGORIES row carries the general-data label. The
        ' DROITS loops then match only rows whose IDCATEGORIE is 0, and without such rows every
        ' rights-driven item stays hidden.
        Dim IDCategorie As Integer
        ' NumLigne is used by the category search and by the Node_Currency loop. The other cases
        ' declare their own IDDroit inside their Case block, which VB scopes to that block, so the
        ' repeated declarations do not clash.
        Dim NumLigne As Integer
        ' Linear scan over CATEGORIES; with zero rows the body never runs and IDCategorie keeps 0.
        ' DroitsUtilisateur must hold tables named CATEGORIES and DROITS, because the Tables
        ' indexer returns Nothing for an unknown name and the .Rows access then throws.
        For NumLigne = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            ' A late-bound comparison between the cell's Object value and a String literal, so the
            ' LIBELLE cell has to hold the label text itself for the row to be picked.
            If DroitsUtilisateur.Tables("CATEGORIES").Rows(NumLigne).Item("LIBELLE") = "Category_GeneralData" Then
                ' IDDROITACCES is converted to Integer on assignment. For example, a cell holding
                ' 7 gives IDCategorie = 7, and from then on every DROITS match in the cases below
                ' needs IDCATEGORIE = 7.
                IDCategorie = DroitsUtilisateur.Tables("CATEGORIES").Rows(NumLigne).Item("IDDROITACCES")
                ' Only the first CATEGORIES row with the general-data label counts. A later row
                ' with the same label is never read, even if it carries a different id.
                Exit For
            End If
        Next

        ' A node must be selected, otherwise reading Tag throws. All five items are hidden
        ' first, so a tag that matches no case leaves them all hidden. The menu still goes
        ' through MiseEnFormeMenu afterwards.
        CTXMNU_DEL.Visible = False
        CTXMNU_MODIFY.Visible = False
        CTXMNU_NEW.Visible = False
        CTXMNU_GENERATOR.Visible = False
        CTXMNU_VISIBLE.Visible = False
        ' The Tag is compared with each Case string in order, and only the first case that lists
        ' it runs. Each tag therefore takes its rights from exactly one label, even when several
        ' tags share a label.
        Select Case TREE_GENERAL_DATA.SelectedNode.Tag

            ' Every rights case below follows one rule. The first DROITS row whose IDCATEGORIE
            ' equals IDCategorie and whose LIBELLE equals the case's right label wins, and Exit
            ' For ignores any later row with the same pair. If no row matches, or DROITS is empty,
            ' the loop body never runs and the items stay hidden.
            Case "Node_Currency"
                'Gestion des droits sur les devises
                For NumLigne = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    ' Both tests must hold on the same row. AndAlso skips the LIBELLE read when
                    ' the category id differs, so rows of other categories with the same label are
                    ' ignored.
                    If DroitsUtilisateur.Tables("DROITS").Rows(NumLigne).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(NumLigne).Item("LIBELLE") = "Right_Currency" Then
                        ' CBool turns the stored flag into visibility: a numeric 0 hides the item,
                        ' any other number shows it, and a text value must parse as a Boolean or a
                        ' number. A DBNull in SUPPRIMER, MODIFIER or CREER makes CBool throw, so
                        ' these columns need a value on every row that can match.
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(NumLigne).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(NumLigne).Item("MODIFIER"))
                        ' Worked case: a Right_Currency row with SUPPRIMER 0, MODIFIER 1 and CREER
                        ' 1 leaves CTXMNU_DEL hidden and shows CTXMNU_MODIFY and CTXMNU_NEW.
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(NumLigne).Item("CREER"))
                        ' On a match the two remaining items are set hidden again, so for currency
                        ' nodes they stay hidden whatever the row holds. Most rights cases below
                        ' end with this same pair of assignments.
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Delay-payment nodes read the Right_DelayPayment row and can show the same three
            ' items as currency nodes, with CTXMNU_GENERATOR and CTXMNU_VISIBLE kept hidden.
            Case "Node_DelayPayment"
                'Gestion des droits sur les délais de paiement
                Dim IDDroit As Integer
                ' This IDDroit exists only inside this Case block, which is why every later case
                ' can declare its own variable of the same name.
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_DelayPayment" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Payment-mode nodes use Right_ModePayment, a label separate from the delay-payment
            ' one, so one user can get different items on the two nodes.
            Case "Node_ModePayment"
                'Gestion des droits sur les modes de paiement
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_ModePayment" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Worked case: with IDCategorie 7, a row (IDCATEGORIE 7, LIBELLE Right_VAT, SUPPRIMER
            ' 1, MODIFIER 0, CREER 0) shows only CTXMNU_DEL. A Right_VAT row with IDCATEGORIE 3
            ' fails the first test and is skipped.
            Case "Node_VAT"
                'Gestion des droits sur la TVA
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_VAT" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Description nodes follow the Right_Description row, flag for flag, in the same
            ' SUPPRIMER, MODIFIER, CREER order as the cases above.
            Case "Node_Description"
                'Gestion des droits sur les descriptions
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Description" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Family nodes use Right_Family. No other label is tried as a fallback, so a user
            ' without that row sees no item here.
            Case "Node_Family"
                'Gestion des droits sur les familles
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Family" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' The label is Right_Maintenance, not a name built from the node tag. A rights row
            ' meant for maintenance-action nodes must carry that label to have any effect.
            Case "Node_MaintenanceAction"
                'Gestion des droits sur les actions de maintenance
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Maintenance" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Reliability nodes read Right_Reliability and can show CTXMNU_DEL, CTXMNU_MODIFY and
            ' CTXMNU_NEW only.
            Case "Node_Reliability"
                'Gestion des droits sur la fiabilité
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Reliability" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Certificate-type and certificate-code nodes both map to the single
            ' Right_Certification row, so one set of flags governs both. This label is separate
            ' from Right_CertifPN, which Node_Certification reads further down.
            Case "Node_CertifType", "Node_CertifCode"
                'Gestion des droits sur les certifs
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Certification" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Alternate-type nodes read Right_TypeAlternate, a label separate from the one used by
            ' relation-type nodes below.
            Case "Node_TypeAlternate"
                'Gestion des droits sur les types d'aternate
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_TypeAlternate" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Kept apart from Right_TypeAlternate, so a user may be able to edit alternate types
            ' without being able to edit relation types, or the reverse.
            Case "Node_RelationTypeAlternate"
                'Gestion des droits sur les types de relation entre l'alternate et le pn concerné
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_RelationTypeAlternate" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Nodes tagged Node_Cond use the Right_Cond row, with the generator and visibility
            ' items forced hidden on a match.
            Case "Node_Cond"
                'Gestion des droits sur les conditionnements
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Cond" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Unit-of-measure nodes read Right_UOM; the three flags map one to one onto the three
            ' editing items.
            Case "Node_UOM"
                'Gestion des droits sur les Units of Measure
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_UOM" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' The only case that can show CTXMNU_GENERATOR. It is bound to the create flag, so it
            ' appears exactly when CTXMNU_NEW does.
            Case "Node_Location"
                'Gestion des droits sur les emplacements
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Location" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        ' Worked case: CREER 1 shows both CTXMNU_NEW and CTXMNU_GENERATOR, and
                        ' CREER 0 hides both, whatever SUPPRIMER and MODIFIER hold.
                        CTXMNU_GENERATOR.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Format and sub-document-type nodes share the Right_DocType row, so for a given user
            ' both nodes always offer the same items.
            Case "Node_Format", "Node_SubDocType"
                'Gestion des droits sur les types de documents
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_DocType" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Country nodes can never show CTXMNU_DEL, CTXMNU_MODIFY, CTXMNU_NEW or
            ' CTXMNU_GENERATOR. The only item they can show is CTXMNU_VISIBLE, driven by the
            ' Right_CustomerCategory row, which is the same row the customer-category case reads.
            Case "Node_Country"
                'Gestion des droits sur les pays
                CTXMNU_DEL.Visible = False
                ' These assignments restate the hidden state set before Select Case. No later line
                ' in this case changes these four items.
                CTXMNU_MODIFY.Visible = False
                CTXMNU_NEW.Visible = False
                CTXMNU_GENERATOR.Visible = False
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_CustomerCategory" Then
                        ' Only MODIFIER matters here. A Right_CustomerCategory row with MODIFIER 1
                        ' shows CTXMNU_VISIBLE even when SUPPRIMER and CREER are 0, and with
                        ' MODIFIER 0 the country menu has no rights-driven item at all.
                        CTXMNU_VISIBLE.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        Exit For
                    End If
                Next

            ' Reads the same Right_CustomerCategory row as the country case but uses all three
            ' flags, and keeps CTXMNU_VISIBLE hidden. Changing that row's MODIFIER value therefore
            ' affects both nodes.
            Case "Node_CustomerCategory"
                'Gestion des droits sur les catégories client
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_CustomerCategory" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Vendor-category nodes have their own label, Right_VendorCategory, independent of the
            ' customer-category row used just above.
            Case "Node_VendorCategory"
                'Gestion des droits sur les catégories fournisseur
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_VendorCategory" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Department nodes read Right_Department; a match fixes all five items, and no match
            ' keeps the hidden state from before Select Case.
            Case "Node_Department"
                'Gestion des droits sur les départements
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Department" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Incoterms nodes use Right_Incoterms, with the usual one-to-one mapping from
            ' SUPPRIMER, MODIFIER and CREER.
            Case "Node_Incoterms"
                'Gestion des droits sur les incoterms
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Incoterms" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Receiving and final nodes are separate cases but both read the Right_CheckList row,
            ' so they show the same items for a given user. An edit made to one case body does not
            ' carry over to the other.
            Case "Node_Receiving"
                'Gestion des droits sur les checklists
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_CheckList" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Same body and same Right_CheckList label as the receiving case above.
            Case "Node_Final"
                'Gestion des droits sur les checklists
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_CheckList" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' No rights lookup. Miscellaneous-parameter nodes keep every item hidden for every
            ' user, whatever DROITS contains, and IDCategorie plays no part.
            Case "Node_MiscParam"
                CTXMNU_DEL.Visible = False
                CTXMNU_MODIFY.Visible = False
                CTXMNU_NEW.Visible = False
                CTXMNU_GENERATOR.Visible = False
                CTXMNU_VISIBLE.Visible = False

            ' Job nodes read Right_Job; CTXMNU_GENERATOR and CTXMNU_VISIBLE stay hidden even when
            ' the row grants every right.
            Case "Node_Job"
                'Gestion des droits sur le métier
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Job" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Effectivity nodes read Right_Effectivity and can show up to the three editing items.
            Case "Node_Effectivity"
                'Gestion des droits sur les effectivités
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Effectivity" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Characteristic nodes use Right_Characteristic, which is separate from all three
            ' specification labels that follow.
            Case "Node_Characteristic"
                'Gestion des droits sur les characteristics (pas d'accent)
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Characteristic" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Each specification kind (MilSpec, NATOSpec, OtherSpec) has its own label, so a
            ' user's rights on one kind do not carry over to the others.
            Case "Node_MilSpec"
                'Gestion des droits sur les mil spec
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_MilSpec" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' NATO-spec nodes read Right_NATOSpec, with the same flag-to-item mapping as the
            ' mil-spec case.
            Case "Node_NATOSpec"
                'Gestion des droits sur les nato spec
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_NATOSpec" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Other-spec nodes read Right_OtherSpec; a user with no such row gets no editing item
            ' here.
            Case "Node_OtherSpec"
                'Gestion des droits sur les other spec
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_OtherSpec" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' The tag is matched as written, with a lowercase h in heading, while the right label
            ' it looks up is spelled Right_CustomTariffHeading with a capital H.
            Case "Node_CustomTariffheading"
                'Gestion des droits sur les nomenclatures douanières
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_CustomTariffHeading" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Documentation nodes read Right_Documentation, a label that the trace case below uses
            ' as well.
            Case "Node_Documentation"
                'Gestion des droits sur la Documentation
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Documentation" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Trace nodes take their rights from Right_Documentation, so they always show the same
            ' items as documentation nodes for a given user.
            Case "Node_Trace"
                'Gestion des droits sur la Documentation
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Documentation" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Import-licence nodes read Right_ImportLicence and expose only the delete, modify and
            ' create items.
            Case "Node_ImportLicence"
                'Gestion des droits sur les licences d'import
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_ImportLicence" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Cost nodes read Right_Cost; for example a row with CREER 1 and the other flags 0
            ' offers CTXMNU_NEW alone.
            Case "Node_Cost"
                'Gestion des droits sur les coûts
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Cost" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' ATA chapter nodes read Right_ATAChapter, with the generator and visibility items
            ' kept hidden.
            Case "Node_ATAChapter"
                'Gestion des droits sur les Ata Chapters
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_ATAChapter" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Certification nodes read Right_CertifPN, not Right_Certification, so their rights
            ' are independent of the certificate-type and certificate-code nodes above.
            Case "Node_Certification"
                'Gestion des droits sur les certifications
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_CertifPN" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' The tag is plural (Node_Comments) while the label is singular (Right_Comment); both
            ' must stay exactly as written for rows to match.
            Case "Node_Comments"
                'Gestion des droits sur les commentaires
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Comment" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

            ' Likewise the tag Node_Trays maps to the singular label Right_Tray; this is the last
            ' case before every path meets at MiseEnFormeMenu.
            Case "Node_Trays"
                'Gestion des droits sur les plateaux
                Dim IDDroit As Integer
                For IDDroit = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                    If DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("IDCATEGORIE") = IDCategorie _
                    AndAlso DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("LIBELLE") = "Right_Tray" Then
                        CTXMNU_DEL.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("SUPPRIMER"))
                        CTXMNU_MODIFY.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("MODIFIER"))
                        CTXMNU_NEW.Visible = CBool(DroitsUtilisateur.Tables("DROITS").Rows(IDDroit).Item("CREER"))
                        CTXMNU_GENERATOR.Visible = False
                        CTXMNU_VISIBLE.Visible = False
                        Exit For
                    End If
                Next

        End Select

        ' Runs once for every tag, matched or not, after all five Visible flags are final. Any
        ' change of visibility made inside the cases must therefore happen before this call.
        MiseEnFormeMenu(CTXMENU)

    End Sub

#End Region

End Class
