' Builds the list form's context menu from the current user's access rights. InitMenus first hides
' every context item except "display all". It then picks the rights category that governs the
' list, from the runtime type of TypeDeListe and, for the generic Liste type, from its TypeListe
' value. Rights come from the DroitsUtilisateur data set: the CATEGORIES table holds per-category
' create, delete, view and modify flags, and the DROITS table holds finer rights that point back
' to a category through its identifier. When the branch chain ends, the flags of the chosen
' category row drive the new, delete, view and display-all items; list kinds that use a finer
' right or no rights lookup mark the index -1 to skip that step.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource



Imports System.Windows.Forms.Form

Imports System.Xml.XPath

Imports SPM_Core

Partial Public Class FRM_Liste
    Inherits Form

    ''' <summary>
    ''' Reads TypeDeListe and DroitsUtilisateur, so both must be set before the call. Each item
    ''' handled below is hidden again at the start, so a second call after the list kind changes
    ''' does not keep visibility left over from the previous kind.
    ''' </summary>
    Private Sub InitMenus()

        'On désactive tous les menus Par défaut 
        CTXMNU_NEW.Visible = False
        CTXMNU_DEL.Visible = False
        CTXMNU_VIEW.Visible = False
        ' Display all is the only item left visible by default. It stays visible for lists that
        ' mark the index -1, is re-evaluated from the view flag when a category row is chosen, and
        ' is hidden for part number lists at the very end.
        CTXMNU_DISPLAYALL.Visible = True

        ' These action items belong to specific list kinds. Each stays hidden unless a branch
        ' turns it on, often from a category other than the list's own: for example, a quotation
        ' list shows the transform-to-requisition item from the requisition category's create
        ' flag.
        CTXMNU_DUPLICATETO_CUSTOMER.Visible = False
        CTXMNU_DUPLICATETO_VENDOR.Visible = False
        CTXMNU_TRANSFORMTOREQUISITION.Visible = False
        CTXMNU_TRANSFORMTOPO.Visible = False
        CTXMNU_TRANSFORMTOREPAIRREQUISITION.Visible = False
        CTXMNU_GENERATEINVOICE.Visible = False
        CTXMNU_PRINT.Visible = False
        CTXMNU_FOLDER.Visible = False
        CTXMNU_SHIPPINGDETAILS.Visible = False
        CTXMNU_RECEIPTDETAILS.Visible = False
        CTXMNU_CREATENEWRF.Visible = False
        CTX_Create_CreditNote.Visible = False
        CTX_New_CreditNote.Visible = False
        CTXMNU_APPROVE.Visible = False
        CtxMnu_POStatus.Visible = False
        ctxmnu_AddToPOStatus.Visible = False


        ' Row counter shared by every category scan below; each branch restarts it at 0.
        Dim I As Integer

        ' Index of the CATEGORIES row whose flags feed the common block after the branch chain. As
        ' an Integer it starts at 0, so a scan that finds no matching label, or a list kind that
        ' matches no branch, leaves row 0's flags applied. If CATEGORIES has no rows, that default
        ' makes the Rows(0) access below throw. The value -1 is the marker that skips the common
        ' block.
        Dim iIndiceCategorie As Integer

        'Premier traitement par type de liste 

        If TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeClient Then
            ' Customer lists scan the whole table without stopping at the first hit, because the
            ' same pass also reads the vendor and PO status categories; if several rows carried
            ' the customer label, the last one would be kept.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Customer" Then
                    iIndiceCategorie = I
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Vendor" Then
                    ' Visible receives the raw column value; the Object returned by Item is
                    ' converted to Boolean implicitly, so the CREER column must hold a value that
                    ' converts to Boolean.
                    CTXMNU_DUPLICATETO_VENDOR.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_POStatus" Then
                    ' The PO status item follows the view flag (CONSULTER) of the PO status
                    ' category, not its create flag.
                    CtxMnu_POStatus.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeContact Then
            ' Contact lists need no secondary category, so the scan stops at the first contact
            ' row.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Contact" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeDepot Then
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Store" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeDescription Then
            'On override le traitement normal 
            iIndiceCategorie = -1

            ' Holds the general data category's IDDROITACCES, the key that DROITS rows reference
            ' through IDCATEGORIE. The index set to -1 above keeps the common block from
            ' overwriting the new and delete items computed here; view stays hidden and display
            ' all stays visible for this list.
            Dim iIDAccessRightData As Integer

            'On cherche d'abord "GENERAL DATA" 
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                ' Only the first general data row is used, since the scan is left right after it
                ' is processed.
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_GeneralData" Then
                    iIDAccessRightData = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                    ' Searches DROITS for the one right belonging to the general data category
                    ' that governs description lists.
                    For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        ' A right matches only when both its category key and its label agree.
                        ' Example: with a general data key of 5, a DROITS row with IDCATEGORIE 5
                        ' and LIBELLE Right_Description is used, while a row with IDCATEGORIE 7
                        ' and the same label is skipped.
                        If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = iIDAccessRightData AndAlso DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE") = "Right_Description" Then
                            ' If no right matches, or the general data category is absent, new and
                            ' delete keep their hidden baseline.
                            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("SUPPRIMER")
                            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("CREER")
                            Exit For
                        End If
                    Next J
                    ' Leaves the category scan once general data has been handled, whether or not
                    ' a matching right was found.
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeMilSpec Then
            'On override le traitement normal 
            iIndiceCategorie = -1

            ' Same general data lookup as the description list, but the military specification
            ' list is governed by the Right_MilSpec right; view stays hidden here too.
            Dim iIDAccessRightData As Integer

            'On cherche d'abord "GENERAL DATA" 
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_GeneralData" Then
                    iIDAccessRightData = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                    For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        ' Both the category key and the label must match; the first matching right
                        ' decides delete and new.
                        If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = iIDAccessRightData AndAlso DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE") = "Right_MilSpec" Then
                            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("SUPPRIMER")
                            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("CREER")
                            Exit For
                        End If
                    Next J
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeOTANSpec Then
            'On override le traitement normal 
            iIndiceCategorie = -1

            ' Same general data lookup, keyed on the Right_NATOSpec right for this specification
            ' list.
            Dim iIDAccessRightData As Integer

            'On cherche d'abord "GENERAL DATA" 
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_GeneralData" Then
                    iIDAccessRightData = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                    For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = iIDAccessRightData AndAlso DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE") = "Right_NATOSpec" Then
                            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("SUPPRIMER")
                            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("CREER")
                            Exit For
                        End If
                    Next J
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeAutreSpec Then
            'On override le traitement normal 
            iIndiceCategorie = -1

            ' Same general data lookup, keyed on the Right_OtherSpec right.
            Dim iIDAccessRightData As Integer

            'On cherche d'abord "GENERAL DATA" 
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_GeneralData" Then
                    iIDAccessRightData = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                    For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = iIDAccessRightData AndAlso DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE") = "Right_OtherSpec" Then
                            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("SUPPRIMER")
                            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("CREER")
                            Exit For
                        End If
                    Next J
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeDocumentation Then
            'On override le traitement normal 
            iIndiceCategorie = -1

            ' Same general data lookup, keyed on the Right_Documentation right.
            Dim iIDAccessRightData As Integer

            'On cherche d'abord "GENERAL DATA" 
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_GeneralData" Then
                    iIDAccessRightData = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                    For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = iIDAccessRightData AndAlso DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE") = "Right_Documentation" Then
                            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("SUPPRIMER")
                            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("CREER")
                            Exit For
                        End If
                    Next J
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeTitreTarif Then
            'On override le traitement normal 
            iIndiceCategorie = -1

            ' Same general data lookup, keyed on the Right_CustomTariffHeading right.
            Dim iIDAccessRightData As Integer

            'On cherche d'abord "GENERAL DATA" 
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_GeneralData" Then
                    iIDAccessRightData = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                    For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = iIDAccessRightData AndAlso DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE") = "Right_CustomTariffHeading" Then
                            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("SUPPRIMER")
                            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("CREER")
                            Exit For
                        End If
                    Next J
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeLicenceImport Then
            'On override le traitement normal 
            iIndiceCategorie = -1

            ' Same general data lookup, keyed on the Right_ImportLicence right. This applies only
            ' to the Liste variant; the nested ListeLicenceImport type further down skips rights
            ' entirely.
            Dim iIDAccessRightData As Integer

            'On cherche d'abord "GENERAL DATA" 
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_GeneralData" Then
                    iIDAccessRightData = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                    For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = iIDAccessRightData AndAlso DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE") = "Right_ImportLicence" Then
                            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("SUPPRIMER")
                            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("CREER")
                            Exit For
                        End If
                    Next J
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeUOM Then
            'On override le traitement normal 
            iIndiceCategorie = -1

            ' Same general data lookup, keyed on the Right_UOM right.
            Dim iIDAccessRightData As Integer

            'On cherche d'abord "GENERAL DATA" 
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_GeneralData" Then
                    iIDAccessRightData = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                    For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = iIDAccessRightData AndAlso DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE") = "Right_UOM" Then
                            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("SUPPRIMER")
                            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("CREER")
                            Exit For
                        End If
                    Next J
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeATA Then
            'On override le traitement normal 
            iIndiceCategorie = -1

            ' Same general data lookup, keyed on the Right_ATAChapter right.
            Dim iIDAccessRightData As Integer

            'On cherche d'abord "GENERAL DATA" 
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_GeneralData" Then
                    iIDAccessRightData = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("IDDROITACCES")
                    For J = 0 To DroitsUtilisateur.Tables("DROITS").Rows.Count - 1
                        If DroitsUtilisateur.Tables("DROITS").Rows(J).Item("IDCATEGORIE") = iIDAccessRightData AndAlso DroitsUtilisateur.Tables("DROITS").Rows(J).Item("LIBELLE") = "Right_ATAChapter" Then
                            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("SUPPRIMER")
                            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("DROITS").Rows(J).Item("CREER")
                            Exit For
                        End If
                    Next J
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeFournisseur Then
            ' Vendor lists mirror customer lists: the vendor row is the list's own category, while
            ' the customer category's create flag decides whether a vendor can be duplicated to a
            ' customer. The full scan means the last vendor row found is kept.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Vendor" Then
                    iIndiceCategorie = I
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Customer" Then
                    CTXMNU_DUPLICATETO_CUSTOMER.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListePN Then
            ' Part number lists take their new, delete and view rights from the PN category;
            ' display all is handled again after the common block.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PN" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListePNKit Then
            ' Kit lists share the PN category with plain part number lists but are not affected by
            ' the final display-all rule.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PN" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeQuotation Then
            ' Quotation lists show print as soon as the quotation category row exists, whatever
            ' its flags. The full scan also picks up the requisition category's create flag.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Quotation" Then
                    iIndiceCategorie = I
                    Me.CTXMNU_PRINT.Visible = True
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Requisition" Then
                    CTXMNU_TRANSFORMTOREQUISITION.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeRequisition Then
            ' Requisition lists read three other categories in the same pass: the PO create flag
            ' drives the transform-to-PO item, and the PO status view flag drives the
            ' add-to-PO-status item.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Requisition" Then
                    iIndiceCategorie = I
                    Me.CTXMNU_PRINT.Visible = True
                    ' The folder item follows the requisition category's modify flag (MODIFIER);
                    ' print is shown unconditionally once the row is found.
                    Me.CTXMNU_FOLDER.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PO" Then
                    CTXMNU_TRANSFORMTOPO.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_POStatus" Then
                    ctxmnu_AddToPOStatus.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CONSULTER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeRequisitionExpedition Then
            ' Shipping requisition lists use the requisition category for their own rights but
            ' show neither print nor folder; only the PO transform item is added.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Requisition" Then
                    iIndiceCategorie = I
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PO" Then
                    CTXMNU_TRANSFORMTOPO.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListePO Then
            ' PO lists stop at the first PO row and always show print once it is found.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PO" Then
                    iIndiceCategorie = I
                    Me.CTXMNU_PRINT.Visible = True
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListePOReception Then
            ' PO reception lists use the same PO category without showing print.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PO" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeRFQ Then
            ' RFQ lists show print once their category row is found and take the transform-to-PO
            ' item from the PO category's create flag.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_RFQ" Then
                    iIndiceCategorie = I
                    Me.CTXMNU_PRINT.Visible = True
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PO" Then
                    CTXMNU_TRANSFORMTOPO.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeSite Then
            ' Site lists take their rights from the site category only.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Site" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeTransitaire Then
            ' Forwarding agent lists take their rights from the forward agent category only.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_ForwardAgent" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeReception Then
            ' Reception lists stop at the first receipt row. The receipt details item follows that
            ' row's modify flag.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Receipt" Then
                    iIndiceCategorie = I
                    CTXMNU_RECEIPTDETAILS.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeExpedition Then
            ' Delivery lists scan the whole table, because three categories feed this list. The
            ' delivery row gives the list's own rights and, through its modify flag, the shipping
            ' details item.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Delivery" Then
                    iIndiceCategorie = I
                    CTXMNU_SHIPPINGDETAILS.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("MODIFIER")
                End If
                ' Invoices are generated from this list only if the user may create customer
                ' invoices.
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_CustomerInvoice" Then
                    CTXMNU_GENERATEINVOICE.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
                ' The create-new-RF item depends on the receipt category's create flag, not on the
                ' delivery category.
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Receipt" Then
                    CTXMNU_CREATENEWRF.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeRepairQuotation Then
            ' Repair quotation lists show print once their own row is found, and they take the
            ' transform-to-repair-requisition item from the repair requisition category's create
            ' flag.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_RepairQuotation" Then
                    iIndiceCategorie = I
                    CTXMNU_PRINT.Visible = True
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_RepairRequisition" Then
                    CTXMNU_TRANSFORMTOREPAIRREQUISITION.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeRepairRequisition Then
            ' Repair requisition lists show print once their own row is found, and the PO
            ' category's create flag decides the transform-to-PO item.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_RepairRequisition" Then
                    iIndiceCategorie = I
                    CTXMNU_PRINT.Visible = True
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PO" Then
                    CTXMNU_TRANSFORMTOPO.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
            Next I

        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeFactureFournisseur Then
            ' Vendor invoice lists show and enable the create-credit-note item and show approve as
            ' soon as the vendor invoice row is found, independent of that row's flags.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_VendorInvoice" Then
                    iIndiceCategorie = I
                    Me.CTXMNU_PRINT.Visible = False
                    Me.CTX_Create_CreditNote.Visible = True
                    Me.CTX_Create_CreditNote.Enabled = True
                    CTXMNU_APPROVE.Visible = True
                End If
            Next I
            ' Runs after the loop, so print ends hidden whether or not the category row was found.
            CTXMNU_PRINT.Visible = False
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeFactureClient Then
            ' Customer invoice lists show and enable the create-credit-note item and show approve
            ' once the customer invoice row is found.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_CustomerInvoice" Then
                    iIndiceCategorie = I
                    Me.CTXMNU_PRINT.Visible = True
                    Me.CTX_Create_CreditNote.Visible = True
                    Me.CTX_Create_CreditNote.Enabled = True
                    Me.CTXMNU_APPROVE.Visible = True
                End If
            Next I
            ' This assignment runs after the loop, so print ends hidden even though the matching
            ' row set it visible inside the loop. Example: with the category present, print goes
            ' True, then False here.
            CTXMNU_PRINT.Visible = False
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeCreditNoteFournisseur Then
            ' Vendor credit note lists reuse the vendor invoice category; print and approve are
            ' shown once its row is found.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_VendorInvoice" Then
                    iIndiceCategorie = I
                    Me.CTXMNU_PRINT.Visible = True
                    ' The common block runs later and sets new from this row's create flag, so new
                    ' finally follows CREER rather than staying hidden. Example: with CREER true,
                    ' new ends visible.
                    Me.CTXMNU_NEW.Visible = False
                    Me.CTXMNU_APPROVE.Visible = True
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeCreditNoteClient Then
            ' Customer credit note lists reuse the customer invoice category, and their new item
            ' is overwritten in the same way by the common block.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_CustomerInvoice" Then
                    iIndiceCategorie = I
                    Me.CTXMNU_PRINT.Visible = True
                    Me.CTXMNU_NEW.Visible = False
                    Me.CTXMNU_APPROVE.Visible = True
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeEffectivite Then
            ' Lists marked -1 with no lookup leave every rights-driven item hidden, apart from
            ' display all.
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeFrais Then
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeCertification Then
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeCommerciaux Then
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeTypeCompteur Then
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListeCommentaire Then
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeContactTiers Then
            ' From here the branches test the runtime type of TypeDeListe itself instead of a
            ' TypeListe value. Contact lists attached to a third party use the same contact
            ' category as the general contact list.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Contact" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeTransitairesTiers Then
            ' Forwarding agents attached to a third party use the forward agent category.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_ForwardAgent" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeCertifications Then
            ' Certification and third-party coordinate lists do no rights lookup.
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeCoordTiers Then
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeDepotSite Then
            ' Store lists tied to a site use the store category.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Store" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListePNInterchange Then
            ' Interchangeable part lists use the PN category.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PN" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListePNKit Then
            ' The nested kit type uses the same PN category as the Liste variant with the kit
            ' TypeListe value.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PN" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeUOMPN Then
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeDepotPN Then
            ' Stores attached to a part number use the store category.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Store" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeLocaVides Then
            ' This list kind does no rights lookup.
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeDistributeurDe Then
            ' Distributor lists are treated like vendor lists: the vendor category gives their own
            ' rights, and the customer category's create flag allows duplication to a customer.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Vendor" Then
                    iIndiceCategorie = I
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Customer" Then
                    CTXMNU_DUPLICATETO_CUSTOMER.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeDistribuePar Then
            ' Same handling as the distributor list above.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Vendor" Then
                    iIndiceCategorie = I
                End If
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Customer" Then
                    CTXMNU_DUPLICATETO_CUSTOMER.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("CREER")
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeDepotReception Then
            ' Stores used in a reception use the store category.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_Store" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListePOEnAttente Then
            ' Pending PO lists use the PO category without showing print.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PO" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeCaracteristiquePN Then
            ' Part number characteristic lists and the nested import licence list do no rights
            ' lookup.
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeLicenceImport Then
            iIndiceCategorie = -1
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListePOFacture Then
            ' PO lists tied to an invoice use the PO category.
            For I = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                If DroitsUtilisateur.Tables("CATEGORIES").Rows(I).Item("LIBELLE") = "Category_PO" Then
                    iIndiceCategorie = I
                    Exit For
                End If
            Next I
        ElseIf TypeOf TypeDeListe Is FRM_Liste.ListeBanette Then
            ' This list kind does no rights lookup.
            iIndiceCategorie = -1
        End If

        ' The common block runs after every branch, so it overrides anything a branch set on these
        ' four items.
        If iIndiceCategorie <> -1 Then
            ' Create governs new and delete governs delete, both read from the chosen category
            ' row.
            CTXMNU_NEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iIndiceCategorie).Item("CREER")
            CTXMNU_DEL.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iIndiceCategorie).Item("SUPPRIMER")
            ' The view flag governs both view and display all, so a user without view rights also
            ' loses display all, even though it started visible.
            CTXMNU_VIEW.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iIndiceCategorie).Item("CONSULTER")
            CTXMNU_DISPLAYALL.Visible = DroitsUtilisateur.Tables("CATEGORIES").Rows(iIndiceCategorie).Item("CONSULTER")
        End If

        ' Runs after the common block, so display all is hidden for part number lists even when
        ' their view flag is true; kit and other PN-based lists keep the value set above.
        If TypeOf TypeDeListe Is FRM_Liste.Liste AndAlso TypeDeListe.TypeListe = FRM_Liste.TypeListe.ListePN Then
            CTXMNU_DISPLAYALL.Visible = False
        End If


    End Sub

End Class
