' Refreshes the list form's grid from the server. AfficheInfos reads the filter row into a string
' array, picks the kind of list from TypeDeListe, and calls a web service for the rows. For many
' kinds it also calls webCounter for a grand total. Some columns are reworked (status keys turned
' into text, names upper-cased, empty site names filled), and the rows go into FPS_LISTE_Sheet1,
' bound or copied by hand. The filter header then shows rows returned against the total, and the
' row-based context menu entries follow whether the grid is empty.
Imports SPM.Menus
Imports System.Web.Services.Protocols

Partial Public Class FRM_Liste
    Inherits System.Windows.Forms.Form

#Region "Remplissage d'une liste"

    ''' <summary>
    ''' <para>Affichage dans la grille de tous les éléments de la liste</para>
    ''' </summary>
    ''' <remarks>
    ''' <list type="bullet">
    ''' <item>Cette fonction met à jour le nom, la couleur et la police des onglets</item>
    ''' <item>On passe dans chaque colonne du filtre pour récupérer les valeurs saisies</item>
    ''' <item>On appelle par WebService la fonction pour récupérer la liste des éléments</item>
    ''' <item>Suivant le type une colonne peut contenir une mise en forme particulière</item>
    ''' <item>Pour chaque élément récupéré, on ajoute une ligne dans la feuille</item>
    '''</list> 
    ''' </remarks>
    Private Sub AfficheInfos(Optional ByVal DisplayAll As Boolean = False)

        '-------------------------------------------------------------------------
        Dim dtListe As DataSet
        ' Cpt is filled only by a webCounter.getTotalCounter call and is shown as %2 in the filter
        ' header. It stays 0 for lists that make no counter call, and when a counter call fails,
        ' because the count handlers never assign it. For example, a MilSpec list of 12 rows shows
        ' 12 against 0.
        Dim Cpt As Integer                              '-> Nb de lignes trouvées
        '-------------------------------------------------------------------------
        Dim i As Integer
        ' LeTableau is filled once, before any service call, and the same array is passed
        ' unchanged to the list call of whichever branch runs. It can be Nothing: the PN cleanup
        ' loops and the unknown part number message both test for that before using it.
        Dim LeTableau() As String                       '-> Tableau des filtres que
        '-> l'on va envoyer à la gestion 
        '-> de la liste
        '-------------------------------------------------------------------------

        Call DebutAttente()
        ' The Try has only a Finally, so the wait state ends however the method leaves. That
        ' includes exceptions that are not SoapException; the list handlers below do not catch
        ' those, and they leave the method after FinAttente has run.
        Try

        ' This first dispatch only chooses the second argument of getTableauFiltre. It is True for
        ' a Liste whose TypeListe is ListeDescription, and for ListeUOMPN, ListeCertifications and
        ' ListeCoordTiers. It is False for every other Liste value and for every other type.
        If TypeOf TypeDeListe Is Liste Then                         '-> Si c'est une liste normale

            ' TypeDeListe is an Object, so TypeListe is a late-bound member access. The TypeOf
            ' test above guarantees that the object is a Liste.
            If (TypeDeListe.TypeListe = TypeListe.ListeDescription) Then       '-> Liste des intitulés
                LeTableau = getTableauFiltre(FPS_FILTRE_Sheet1, True)
            Else
                LeTableau = getTableauFiltre(FPS_FILTRE_Sheet1, False)
            End If

        ElseIf (TypeOf TypeDeListe Is ListeUOMPN) Or (TypeOf TypeDeListe Is ListeCertifications) Or _
               (TypeOf TypeDeListe Is ListeCoordTiers) Then
            ' Or evaluates all three TypeOf tests even when the first one matches; with plain type
            ' tests the result is the same as OrElse.
            LeTableau = getTableauFiltre(FPS_FILTRE_Sheet1, True)
        Else
            ' This branch also covers any TypeDeListe that matches none of the tested types, so
            ' such a list is still read with False.
            LeTableau = getTableauFiltre(FPS_FILTRE_Sheet1, False)
        End If

        ' This call comes after the filter values are already in LeTableau and before any service
        ' call is made.
        Call SetFocusOnDefaultColumn()

        If TypeOf TypeDeListe Is Liste Then                         '-> Si c'est une liste

            ' In this dispatch, a case that has a counter fetches the total first and the rows
            ' second. A failed count shows FRM_Erreur and carries on with Cpt unchanged. A
            ' SoapException from the list call shows FRM_Erreur and leaves the method, so the
            ' header and the menu states keep their earlier values.
            Select Case TypeDeListe.TypeListe

                Case TypeListe.ListeClient                          '-> Liste des clients
                    ' The count handler catches any Exception, not only SoapException, so a count
                    ' failure of any kind never stops the list call that follows.
                    Try
                        ' The Integer array scopes the count. The lists of this Select pass {0};
                        ' the scoped lists further down pass the ID of the parent record instead.
                        ' The two False flags are the repair and rotable filters, which only the
                        ' PN cases set from m_repairOnly and m_rotableOnly.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_CUSTOMER, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCustomerCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_CustomersList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' The list call passes a list name that the service recognises, the filter
                        ' array, the current user's IDUser and the caller's DisplayAll. With
                        ' DisplayAll left at its default of False, the service receives False.
                        dtListe = webCustomer.getListe("LIST_CUSTOMER", LeTableau, User.IDUser, DisplayAll)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCustomersList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_CustomersList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        ' Returning here skips the grid refill and the counter header,
                        ' so the grid keeps the rows of the previous refresh.
                        Exit Sub
                    End Try

                Case TypeListe.ListeContact                         '-> Liste des contacts
                    Try
                        ' The contact count uses the global scope {0}. The contacts of one third
                        ' party are counted further down with LIST_OUTLETCONTACT and that party's
                        ' IDTiers.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_CONTACT, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingContactCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_ContactsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' This result is not bound to the grid. Its rows are copied cell by cell
                        ' further down, reading the fields MAIL, IDCONTACT, IDTIERS, NOM, PRENOM,
                        ' CODE, TIERS, FONCTION and DEPARTEMENT by name, so the service result
                        ' must carry all of them.
                        dtListe = webContact.getListe("LIST_CONTACT", LeTableau, User.IDUser, DisplayAll)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_ContactsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeDepot                           '-> Liste des magasins
                    Try
                        ' Global count of stores for the plain store list. ListeDepotSite,
                        ' ListeDepotPN and ListeDepotReception each use their own counter further
                        ' down.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_STORE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingStoreCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_StoresList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' Plain store list. The grid binds the whole DataSet, through the final
                        ' Else of the grid fill.
                        dtListe = webStore.getListe("LIST_STORE", LeTableau, User.IDUser, DisplayAll)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingStoresList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_StoresList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeDescription                     '-> Liste des intitulés
                    Try
                        ' This is the one Liste case where getTableauFiltre was called with True.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_DESCRIPTION, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingDescriptionCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_DescriptionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' Descriptions come from the generic parameter service with a filter,
                        ' unlike the unfiltered parameter lists below. The same getListeFiltre
                        ' call serves ListeCertifications with TypeParametre.CertificationCode.
                        dtListe = webGeneralData.getListeFiltre(TalvoVia.RSGeneralData.TypeParametre.Intitule, LeTableau, User.IDUser, DisplayAll)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingDescriptionsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_DescriptionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                    '-> Si c'est un intitulé 
                    If Not dtListe Is Nothing Then
                        ' Column 1 is addressed by position, so this pass changes the second
                        ' column of the first table, whatever its name. Each value becomes upper
                        ' case: "valve" becomes "VALVE". A DBNull becomes an empty string through
                        ' ToString. The guards skip the pass when the result is Nothing or has no
                        ' rows.
                        If dtListe.Tables(0).Rows.Count > 0 Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)(1) = dtListe.Tables(0).Rows(i)(1).ToString.ToUpper
                            Next
                        End If
                    End If

                Case TypeListe.ListeMilSpec                         '-> Liste des spec militaires
                    Try
                        ' From here to the ATA case, each parameter list is a single getListe call
                        ' with a TypeParametre value. It sends no filter, no user and no
                        ' DisplayAll, and makes no counter call, so the header shows the number of
                        ' rows against a total of 0.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.MillitarySpec)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingMilSpecList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_MilSpecList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeOTANSpec                         '-> Liste des spec NATO
                    Try
                        ' Same single call, with TypeParametre.NatoSpec; the filter values read
                        ' into LeTableau are not sent.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.NatoSpec)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingNATOSpecList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_NATOSpecList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeAutreSpec                         '-> Liste des autre spec
                    Try
                        ' Same single call, with TypeParametre.OtherSpec and its own error
                        ' strings.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.OtherSpec)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingOtherSpecList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_OtherSpecList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeDocumentation                         '-> Liste des documentations
                    Try
                        ' Same single call, with TypeParametre.Documentation; the result is bound
                        ' as a whole DataSet.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Documentation)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingDocumentationList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_DocumentationList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeTitreTarif                         '-> Liste des titres des tarifs
                    Try
                        ' Same single call, with TypeParametre.CustomTariffHeading.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.CustomTariffHeading)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCustomTariffHeadingList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_CustomTariffHeadingList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeLicenceImport                         '-> Liste des licences d'import
                    Try
                        ' Same single call, with TypeParametre.ImportLicence. The
                        ' ListeLicenceImport type further down is a different list, scoped to one
                        ' third party and built through webSite.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.ImportLicence)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingImportLicencesList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_ImportLicencesList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeUOM                         '-> Liste des unités de mesure
                    Try
                        ' Same single call, with TypeParametre.UOM. ListeUOMPN further down lists
                        ' units for one part number instead.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.UOM)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingUOMList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_UOMList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeATA                         '-> Liste des chapitres ATA
                    Try
                        ' Same single call, with TypeParametre.Ata; the last of the unfiltered
                        ' parameter lists of this group.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Ata)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingATAChaptersList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_ATAChaptersList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeFournisseur                     '-> Liste des fournisseurs
                    Try
                        ' Vendor rows are later coloured by their approved field, so this branch
                        ' differs from the others at grid fill time, not here.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_VENDOR, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_VendorsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' The result must carry an approved column. The grid fill compares it with
                        ' 0 for every row, and a row whose value is 0 or less is drawn in red.
                        dtListe = webVendor.getListe("LIST_VENDOR", LeTableau, User.IDUser, DisplayAll)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_VendorsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListePN

                    ' The PN filter value is cleaned before it is sent. The loop counts only
                    ' visible filter columns into j, so LeTableau is read as one value per visible
                    ' column. For example, with column 0 visible, column 1 hidden and
                    ' FPS_COL_LISTEPN_PN equal to 2, j is 1 when column 2 is reached, and
                    ' LeTableau(1) is the value cleaned.
                    If Not LeTableau Is Nothing Then
                        Dim j As Integer = 0
                        For i = 0 To FPS_FILTRE_Sheet1.Columns.Count - 1
                            If FPS_FILTRE_Sheet1.Columns(i).Visible Then
                                If i = FPS_COL_LISTEPN_PN Then
                                    ' The value is passed through RetireCaracteres with
                                    ' K_CARACT_PARASITES and written back into the same slot, so
                                    ' the count and list calls below receive the cleaned value.
                                    LeTableau(j) = RetireCaracteres(LeTableau(j), K_CARACT_PARASITES)
                                    ' Only the first visible column that equals FPS_COL_LISTEPN_PN
                                    ' is handled; the loop stops there. If that column is hidden,
                                    ' no value is changed.
                                    Exit For
                                Else
                                    j = j + 1
                                End If
                            End If
                        Next
                    End If

                    Try
                        ' The count receives the same m_repairOnly and m_rotableOnly flags as the
                        ' list call below, so the header total is counted under the same
                        ' restrictions as the rows.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_PN, New Integer() {0}, m_repairOnly, m_rotableOnly)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' The part number list also takes IDSitePN. Its rows are bound to the
                        ' grid, and rows whose IDDEPOT compares equal to Nothing are drawn in red.
                        dtListe = webPN.getListe("LIST_PN", IDSitePN, LeTableau, User.IDUser, DisplayAll, m_repairOnly, m_rotableOnly)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListePNKit

                    ' Same cleanup of the PN filter value as the ListePN case. It uses the same
                    ' column constant FPS_COL_LISTEPN_PN, so both lists share the filter layout
                    ' for that column.
                    If Not LeTableau Is Nothing Then
                        Dim j As Integer = 0
                        For i = 0 To FPS_FILTRE_Sheet1.Columns.Count - 1
                            If FPS_FILTRE_Sheet1.Columns(i).Visible Then
                                If i = FPS_COL_LISTEPN_PN Then
                                    LeTableau(j) = RetireCaracteres(LeTableau(j), K_CARACT_PARASITES)
                                    Exit For
                                Else
                                    j = j + 1
                                End If
                            End If
                        Next
                    End If

                    Try
                        ' Kit count under the same repair and rotable flags. Its count error
                        ' reuses the part number strings Error_GettingPNCount and Title_PNList.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_PNKIT, New Integer() {0}, m_repairOnly, m_rotableOnly)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' Kit rows come from the same webPN.getListe call as ListePN, told apart
                        ' by the list name and given the same site and flags. At grid fill time
                        ' this TypeListe value takes the final Else, so its rows are not coloured;
                        ' the ListePNKit type further down is coloured.
                        dtListe = webPN.getListe("LIST_PNKit", IDSitePN, LeTableau, User.IDUser, DisplayAll, m_repairOnly, m_rotableOnly)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNKitList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeQuotation                           '-> Liste des devis
                    Try
                        ' Quotations, and the requisition, PO, RFQ and repair cases that follow,
                        ' count globally with {0} and both flags False.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_QUOTATION, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingQuotationCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_QuotationsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' The status translation sits inside the Try, but the handler catches only
                        ' SoapException, so an error raised while translating leaves the method
                        ' through the outer Finally without a dialog.
                        dtListe = webQuotation.getListe("LIST_QUOTATION", LeTableau, User.IDUser, DisplayAll)

                        ' When the status column is shown, each LIBELLE is used as a resource key
                        ' and replaced by its text in the current language. CStr of a DBNull value
                        ' raises an InvalidCastException here; the RFQ case below tests for DBNull
                        ' first. When the constant is False, the raw values are kept.
                        If Constantes.FPS_COL_LISTEQUOTATION_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingQuotationsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_QuotationsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeRequisition                               '-> Liste des réquisitions
                    Try
                        ' Requisitions are counted with LIST_REQ. The ListeWO case further down
                        ' uses the same counter and the same error strings.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_REQ, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' Requisition rows are translated under
                        ' FPS_COL_LISTEREQUISITION_STATUS_VISIBLE. That constant also gates the
                        ' translation for ListeRequisitionExpedition and ListeRequisitionFacture.
                        dtListe = webRequisition.getListe("LIST_REQUISITION", LeTableau, User.IDUser, DisplayAll)

                        If Constantes.FPS_COL_LISTEREQUISITION_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeRequisitionExpedition                               '-> Liste des réquisitions à expédier
                    Try
                        ' The expedition variant has its own counter, LIST_REQEXPE, but reuses the
                        ' requisition error strings.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_REQEXPE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' getListeExpedition receives the same list name, "LIST_REQUISITION", as
                        ' the plain requisition list, so both read the same list name while the
                        ' service method differs.
                        dtListe = webRequisition.getListeExpedition("LIST_REQUISITION", LeTableau, User.IDUser, DisplayAll)

                        If Constantes.FPS_COL_LISTEREQUISITION_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListePO                                '-> Liste des bons de commande
                    Try
                        ' The PO total is counted with LIST_BC.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_BC, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPOCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_POList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' PO statuses are translated under FPS_COL_LISTEPO_STATUS_VISIBLE. The
                        ' same gate is used for ListePOReception, ListePOEnAttente and
                        ' ListePOFacture.
                        dtListe = webPO.getListe("LIST_PO", LeTableau, User.IDUser, DisplayAll)

                        If Constantes.FPS_COL_LISTEPO_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPOList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_POList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListePOReception                                '-> Liste des bons de commande
                    Try
                        ' The reception variant counts with LIST_PORECE and reuses the PO error
                        ' strings.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_PORECE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPOCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_POList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' getListeReception is given the list name "LIST_PO", the same as the
                        ' plain PO list.
                        dtListe = webPO.getListeReception("LIST_PO", LeTableau, User.IDUser, DisplayAll)

                        If Constantes.FPS_COL_LISTEPO_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPOList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_POList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeRFQ                               '-> Liste des appels d'offre
                    Try
                        ' RFQs are counted with LIST_RFQ.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_RFQ, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRFQCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_RFQList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        dtListe = webRFQ.getListe("LIST_RFQ", LeTableau, User.IDUser, DisplayAll)

                        If Constantes.FPS_COL_LISTERFQ_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                ' An RFQ row may come back without a status. A DBNull LIBELLE
                                ' becomes an empty string instead of being looked up, so CStr
                                ' never meets a DBNull here. Any other value is used as a resource
                                ' key, as in the other status columns.
                                If TypeOf dtListe.Tables(0).Rows(i)("LIBELLE") Is DBNull Then
                                    dtListe.Tables(0).Rows(i)("LIBELLE") = ""
                                Else
                                    dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                                End If
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRFQList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_RFQList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeSite                                '-> Liste des sites
                    Try
                        ' Sites are counted globally with LIST_SITE.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_SITE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingSiteCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' webSite also serves ListeLicenceImport further down, through
                        ' getListeLicenceImportPossible.
                        dtListe = webSite.getListe("LIST_SITE", LeTableau, User.IDUser, DisplayAll)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeTransitaire                                '-> Liste des transitaires
                    Try
                        ' The global forward agent count. ListeTransitairesTiers counts per third
                        ' party with LIST_FORWARDAGENTTIERS.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_FORWARDAGENT, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_ForwardAgentsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' The plain forward agent list. getListeNonAffectes below serves the
                        ' per-party variant.
                        dtListe = webForwardAgent.getListe("LIST_FORWARDAGENT", LeTableau, User.IDUser, DisplayAll)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_ForwardAgentsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeTypeCompteur                                '-> Liste des types de compteurs
                    Try
                        ' Counter types are translated with no visibility gate, so every LIBELLE
                        ' must be a non-null resource key. The list takes no filter and has no
                        ' counter, so the header shows the number of rows against 0.
                        dtListe = webDocType.getTypeCompteurListe
                        For i = 0 To dtListe.Tables(0).Rows.Count - 1
                            dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                        Next
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCounterTypesList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_CounterTypesList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeReception                                '-> Liste des réceptions
                    Try
                        ' Receipts are counted with LIST_RECEIPT.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_RECEIPT, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_ReceiptsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' The receipt list is bound as a whole DataSet.
                        dtListe = webReceipt.getListe("LIST_RECEIPT", LeTableau, User.IDUser, DisplayAll)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingReceiptsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_ReceiptsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeExpedition                                '-> Liste des expéditions
                    Try
                        ' Deliveries are counted with LIST_DELIVERY.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_DELIVERY, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingDeliveryCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_DeliveriesList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' The delivery list is bound as a whole DataSet.
                        dtListe = webDelivery.getListe("LIST_DELIVERY", LeTableau, User.IDUser, DisplayAll)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingDeliveriesList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_DeliveriesList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeRepairQuotation                               '-> Liste des devis de réparation
                    Try
                        ' The repair quotation total uses the counter LIST_REPAIROUTESIDE.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_REPAIROUTESIDE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRepairQuotationCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_RepairQuotationsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' Repair quotation statuses are translated under
                        ' FPS_COL_LISTEREPAIRQUOT_STATUS_VISIBLE.
                        dtListe = webRepairQuot.getListe("LIST_REPAIRQUOTATION", LeTableau, User.IDUser, DisplayAll)

                        If Constantes.FPS_COL_LISTEREPAIRQUOT_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRepairQuotationsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_RepairQuotationsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeRepairRequisition                               '-> Liste des réquisitions de réparation
                    Try
                        ' The repair requisition total uses the counter LIST_REPAIRINROUTESIDE.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_REPAIRINROUTESIDE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRepairRequisitionCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_RepairRequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' Repair requisition statuses are translated under
                        ' FPS_COL_LISTEREPAIRREQUISITION_STATUS_VISIBLE.
                        dtListe = webRepairRequisition.getListe("LIST_REPAIRREQUISITION", LeTableau, User.IDUser, DisplayAll)

                        If Constantes.FPS_COL_LISTEREPAIRREQUISITION_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRepairRequisitionsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_RepairRequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeEffectivite
                    Try
                        ' Effectivities, costs and certifications are again unfiltered parameter
                        ' lists with no counter. Each differs only by its TypeParametre value and
                        ' its error strings.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Quotation_Effectivite)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingEffectivitiesList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_EffectivitiesList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeFrais
                    Try
                        ' Cost types, fetched with TypeParametre.Type_Frais.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Type_Frais)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCostsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_CostsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeCertification
                    Try
                        ' Certifications, fetched with TypeParametre.Certification; distinct from
                        ' the certification codes of ListeCertifications.
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Certification)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCertificationsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_CertificationsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeCommerciaux
                    Try
                        ' Sales persons come from the user service with no argument at all: no
                        ' filter, no user and no DisplayAll.
                        dtListe = webUser.getListeCommerciaux
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingSalesPersonsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_SalesPersonsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeFactureFournisseur
                    Try
                        ' Vendor invoices are counted with LIST_VENDORINVOICE.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_VENDORINVOICE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_VendorInvoiceList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' The last argument is False here and True in ListeCreditNoteFournisseur;
                        ' the list name is the same for both. The status is read from STATUT, not
                        ' LIBELLE, and translated under FPS_COL_LISTEVENDORINVOICE_STATUS_VISIBLE.
                        dtListe = webVendorInvoice.getListe("LIST_VENDORINVOICE", LeTableau, User.IDUser, DisplayAll, False)
                        If Constantes.FPS_COL_LISTEVENDORINVOICE_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("STATUT") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("STATUT")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_VendorInvoiceList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeFactureClient
                    Try
                        ' Customer invoices are counted with LIST_CUSTOMERINVOICE.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_CUSTOMERINVOICE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_CustomerInvoiceList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' The last argument is False, matching the vendor invoice call. STATUT is
                        ' translated under FPS_COL_LISTECUSTOMERINVOICE_STATUS_VISIBLE.
                        dtListe = webCustomerInvoice.getListe("LIST_CUSTOMERINVOICE", LeTableau, User.IDUser, DisplayAll, False)
                        If Constantes.FPS_COL_LISTECUSTOMERINVOICE_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("STATUT") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("STATUT")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_CustomerInvoiceList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try


                Case TypeListe.ListeCreditNoteClient
                    Try
                        ' In the two credit note cases a count failure also leaves the method.
                        ' Neither the list call nor the grid fill runs, so the earlier rows stay
                        ' on screen.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_REAL_CUSTOMERINVOICE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_CustomerInvoiceList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                    Try
                        ' The same customer invoice call as above, with the last argument set to
                        ' True.
                        dtListe = webCustomerInvoice.getListe("LIST_CUSTOMERINVOICE", LeTableau, User.IDUser, DisplayAll, True)
                        If Constantes.FPS_COL_LISTECUSTOMERINVOICE_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("STATUT") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("STATUT")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_CustomerInvoiceList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeCreditNoteFournisseur
                    Try
                        ' The counter is LIST_REAL_VENDORINVOICE. A count failure leaves the
                        ' method, as in the customer credit note case.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_REAL_VENDORINVOICE, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_VendorInvoiceList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                    Try
                        ' The same vendor invoice call as above, with the last argument set to
                        ' True.
                        dtListe = webVendorInvoice.getListe("LIST_VENDORINVOICE", LeTableau, User.IDUser, DisplayAll, True)
                        If Constantes.FPS_COL_LISTEVENDORINVOICE_STATUS_VISIBLE Then
                            For i = 0 To dtListe.Tables(0).Rows.Count - 1
                                dtListe.Tables(0).Rows(i)("STATUT") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("STATUT")))
                            Next
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingInvoiceList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_VendorInvoiceList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try

                Case TypeListe.ListeCommentaire
                    Try
                        ' Comments take their total from webCounter but their rows from the
                        ' unfiltered parameter service. The header therefore compares all comment
                        ' rows returned with the counter's total.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_COMMENT, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCommentCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_CommentsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        dtListe = webGeneralData.getListe(TalvoVia.RSGeneralData.TypeParametre.Comments)
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCommentList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_CommentsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try


                Case TypeListe.ListeWO
                    Try
                        ' Work orders reuse the requisition counter LIST_REQ and the requisition
                        ' error strings.
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_REQ, New Integer() {0}, False, False)
                    Catch Ex As Exception
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionCount"), Ex.Message & vbCr & _
                                            Ex.StackTrace, ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                    End Try

                    Try
                        ' webWO is given the list name "LIST_REQUISITION", the same name as the
                        ' requisition lists.
                        dtListe = webWO.getListe("LIST_REQUISITION", LeTableau, User.IDUser, DisplayAll)

                        If Constantes.FPS_COL_LISTEREQUISITION_STATUS_VISIBLE Then
                        End If
                    Catch E1 As SoapException
                        Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionsList"), E1.Message & vbCr & E1.StackTrace, _
                                            ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                        FrmErreur.ShowDialog()
                        FrmErreur.Dispose()
                        Exit Sub
                    End Try


            End Select

        ElseIf TypeOf TypeDeListe Is ListeContactTiers Then

            Try
                ' Scoped lists pass the parent ID read from TypeDeListe as the one scope value.
                ' For example, an IDTiers of 42 sends {42}.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_OUTLETCONTACT, New Integer() {TypeDeListe.IDTiers}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingContactCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_ContactsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' Contacts of one third party are bound to the grid as a whole DataSet. The
                ' hand-filled contact layout applies only to a Liste with TypeListe.ListeContact.
                dtListe = webContact.getListeContactTiers(TypeDeListe.IDTiers, "LIST_CONTACT", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_ContactsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeTransitairesTiers Then

            Try
                ' Forward agents are counted per third party with LIST_FORWARDAGENTTIERS.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_FORWARDAGENTTIERS, New Integer() {TypeDeListe.IDTiers}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_ForwardAgentsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListeNonAffectes takes the third party's IDTiers first and then the usual
                ' list name, filter, user and DisplayAll.
                dtListe = webForwardAgent.getListeNonAffectes(TypeDeListe.IDTiers, "LIST_FORWARDAGENT", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentsList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_ForwardAgentsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeCertifications Then

            Try
                ' Certification codes are counted with the third party's IDTiers as scope.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_CERTIFCODETIERS, New Integer() {TypeDeListe.IDTiers}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCertifCodeCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_CertifCodesList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' The list call takes TypeParametre.CertificationCode with the filter, user and
                ' DisplayAll. It receives no IDTiers, while the count above does.
                dtListe = webGeneralData.getListeFiltre(TalvoVia.RSGeneralData.TypeParametre.CertificationCode, LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCertifCodesList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_CertifCodesList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeCoordTiers Then

            Try

                ' TypeCoord is compared with the Char literals "F"c and "L"c to choose the
                ' counter. Any other value makes no count call, so Cpt stays 0, but the list below
                ' is still fetched with that TypeCoord.
                If TypeDeListe.TypeCoord = "F"c Then
                    Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_ADDRESSDELIVERYTIERS, New Integer() {TypeDeListe.IDTiers}, False, False)
                ElseIf TypeDeListe.TypeCoord = "L"c Then
                    Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_ADDRESSLEGALTIERS, New Integer() {TypeDeListe.IDTiers}, False, False)
                End If
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_AddressesList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' The address list takes the third party, TypeCoord, the list name "LIST_ADDRESS",
                ' the filter, the user and DisplayAll.
                dtListe = webCoord.getListeCoordTiers(TypeDeListe.IDTiers, TypeDeListe.TypeCoord, "LIST_ADDRESS", LeTableau, User.IDUser, DisplayAll)
                If dtListe.Tables(0).Rows.Count > 0 Then
                    'Libellé pour "Site principal"
                    For i = 0 To dtListe.Tables(0).Rows.Count - 1
                        ' A row whose NOMSITE equals the empty string gets the Various_MainSite
                        ' text in its place; other names are kept.
                        If dtListe.Tables(0).Rows(i)("NOMSITE") = "" Then
                            dtListe.Tables(0).Rows(i)("NOMSITE") = ressource.GetString("Various_MainSite")
                        End If
                    Next
                End If
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_AddressesList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeSitesTiers Then

            Try
                ' Sites of one third party are counted with LIST_ADDRESSSITESTIERS.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_ADDRESSSITESTIERS, New Integer() {TypeDeListe.IDTiers}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_AddressesList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListeSites takes only IDTiers, so the filter read into LeTableau is not sent
                ' for this list.
                dtListe = webCoord.getListeSites(TypeDeListe.IDTiers)
                If dtListe.Tables(0).Rows.Count > 0 Then
                    'Libellé pour "Site principal"
                    For i = 0 To dtListe.Tables(0).Rows.Count - 1
                        ' The same empty NOMSITE replacement as the address list, applied to the
                        ' sites of the third party.
                        If dtListe.Tables(0).Rows(i)("NOMSITE") = "" Then
                            dtListe.Tables(0).Rows(i)("NOMSITE") = ressource.GetString("Various_MainSite")
                        End If
                    Next
                End If
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingAddressList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_AddressesList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeDepotSite Then

            Try
                ' The count of stores for ListeDepotSite uses the global scope {0} with
                ' LIST_STORENOTASSIGNED.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_STORENOTASSIGNED, New Integer() {0}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingStoresCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_StoresList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' The form's allOutlet value is passed as the last argument of
                ' getListeNonAffectes.
                dtListe = webStore.getListeNonAffectes("LIST_STORE", LeTableau, User.IDUser, DisplayAll, allOutlet)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingStoresList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_StoresList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListePNInterchange Then

            ' Same cleanup of the PN filter value as the ListePN case.
            If Not LeTableau Is Nothing Then
                Dim j As Integer = 0
                For i = 0 To FPS_FILTRE_Sheet1.Columns.Count - 1
                    If FPS_FILTRE_Sheet1.Columns(i).Visible Then
                        If i = FPS_COL_LISTEPN_PN Then
                            LeTableau(j) = RetireCaracteres(LeTableau(j), K_CARACT_PARASITES)
                            Exit For
                        Else
                            j = j + 1
                        End If
                    End If
                Next
            End If

            Try
                ' The count is scoped to the part number through IDPN.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_PNINTERCHANGE, New Integer() {TypeDeListe.IDPN}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' Rows come from getListeInterchangePossible for IDPN. They are bound and coloured
                ' by IDDEPOT at grid fill time.
                dtListe = webPN.getListeInterchangePossible(TypeDeListe.IDPN, "LIST_PN", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try


        ElseIf TypeOf TypeDeListe Is ListePNKit Then

            ' This is the ListePNKit type, not the TypeListe value of the same name above. It gets
            ' the same PN filter cleanup.
            If Not LeTableau Is Nothing Then
                Dim j As Integer = 0
                For i = 0 To FPS_FILTRE_Sheet1.Columns.Count - 1
                    If FPS_FILTRE_Sheet1.Columns(i).Visible Then
                        If i = FPS_COL_LISTEPN_PN Then
                            LeTableau(j) = RetireCaracteres(LeTableau(j), K_CARACT_PARASITES)
                            Exit For
                        Else
                            j = j + 1
                        End If
                    End If
                Next
            End If

            Try
                ' The count uses LIST_PNKITPOSSIBLE, scoped by IDPN.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_PNKITPOSSIBLE, New Integer() {TypeDeListe.IDPN}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListeKitPossible rows are bound and coloured by IDDEPOT like the other part
                ' number lists.
                dtListe = webPN.getListeKitPossible(TypeDeListe.IDPN, "LIST_PN", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeUOMPN Then

            Try
                ' Units of measure are counted per part number with LIST_UOMPN.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_UOMPN, New Integer() {TypeDeListe.IDPN}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingUOMCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_UOMList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListeUOMNonAffectes takes IDPN and the list name "LIST_UOM_PN".
                dtListe = webPN.getListeUOMNonAffectes(TypeDeListe.IDPN, "LIST_UOM_PN", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingUOMList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_UOMList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeDepotPN Then

            Try
                ' Stores are counted per part number with LIST_DEPOTPN.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_DEPOTPN, New Integer() {TypeDeListe.IDPN}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingStoreCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_StoresList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListeDepotsNonAffectes takes IDPN and the list name "LIST_STORE".
                dtListe = webPN.getListeDepotsNonAffectes(TypeDeListe.IDPN, "LIST_STORE", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingStoresList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_StoresList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeLocaVides Then

            Try
                ' Empty locations are counted with the store's IDDepot as scope.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_LOCATIONEMPTY, New Integer() {TypeDeListe.IDDepot}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingLocationCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_LocationsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' This result is not bound. It is copied by hand into the FPS_COL_LISTELOCATION_*
                ' columns, reading IDLOCALISATION, LIBELLE and UTILISE by name when present.
                dtListe = webStore.getListeLocaVides(TypeDeListe.IDDepot, "LIST_EMPTYLOCATION", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingLocationsList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_LocationsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeDistributeurDe Then

            Try
                ' Vendors are counted for one third party with LIST_DISTRIBUTORFOR.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_DISTRIBUTORFOR, New Integer() {TypeDeListe.IDTiers}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_VendorsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListeDistributorFor takes IDTiers and the vendor list name.
                dtListe = webVendor.getListeDistributorFor(TypeDeListe.IDTiers, "LIST_VENDOR", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorsList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_VendorsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeDistribuePar Then

            Try
                ' Vendors are counted for one third party with LIST_REPRESENTEDBY.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_REPRESENTEDBY, New Integer() {TypeDeListe.IDTiers}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_VendorsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListeRepresentedBy takes IDTiers and the vendor list name.
                dtListe = webVendor.getListeRepresentedBy(TypeDeListe.IDTiers, "LIST_VENDOR", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingVendorsList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_VendorsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeDepotReception Then

            Try
                ' The count is scoped by IDPN alone, while the list call below also passes IDSite.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_STORERECEPTIONPN, New Integer() {TypeDeListe.IDPN}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingStoreCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_StoresList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' Reception stores for one part number and one site, read with the list name
                ' "LIST_STORERECE".
                dtListe = webStore.getListeReception(TypeDeListe.IDPN, TypeDeListe.IDSite, "LIST_STORERECE", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingStoresList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_StoresList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeInterchangePN Then

            Try
                ' The count uses LIST_PNINTERCHANGEINVERSE, scoped by IDPN.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_PNINTERCHANGEINVERSE, New Integer() {TypeDeListe.IDPN}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListeInterchange rows are bound and coloured by IDDEPOT at grid fill time.
                dtListe = webPN.getListeInterchange(TypeDeListe.IDPN, "LIST_PN", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeInterchangePNAndObsoletes Then

            Try
                ' The variant that includes obsolete part numbers has its own counter.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_PNINTERCHANGEINVERSE_WITH_OBSOLETES, New Integer() {TypeDeListe.IDPN}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' These rows take the final Else of the grid fill, so they are bound as a whole
                ' DataSet without colouring. An empty result still shows the unknown part number
                ' message when a filter was read.
                dtListe = webPN.getListeInterchangeAndObsoletes(TypeDeListe.IDPN, "LIST_PN", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPNList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_PNList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListePOEnAttente Then

            Try
                ' POs waiting on one RFQ are counted with its IDRFQ.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_PORFQ, New Integer() {TypeDeListe.IDRFQ}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPOCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_POList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListePOEnAttente is served by webRFQ, and its LIBELLE values are translated
                ' under the PO status gate.
                dtListe = webRFQ.getListePOEnAttente(TypeDeListe.IDRFQ, "LIST_PO", LeTableau, User.IDUser, DisplayAll)

                If Constantes.FPS_COL_LISTEPO_STATUS_VISIBLE Then
                    For i = 0 To dtListe.Tables(0).Rows.Count - 1
                        dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                    Next
                End If
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPOList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_POList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeCaracteristiquePN Then

            Try
                ' Characteristics take only IDPN: no filter and no counter, so the header total is
                ' 0.
                dtListe = webPN.getListeCaracteristiquePossible(TypeDeListe.IDPN)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingCharacteristicsList"), E1.Message & vbCr & E1.StackTrace,
                                    ressource.GetString("Title_CharacteristicsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeLicenceImport Then

            Try
                ' Import licences are counted with the third party's IDTiers as scope.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_IMPORTLICENCETIERS, New Integer() {TypeDeListe.IDTiers}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingImportLicenceCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_ImportLicencesList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' webSite.getListeLicenceImportPossible takes IDTiers and the list name
                ' "LIST_IMPORTLICENCE".
                dtListe = webSite.getListeLicenceImportPossible(TypeDeListe.IDTiers, "LIST_IMPORTLICENCE", LeTableau, User.IDUser, DisplayAll)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingImportLicencesList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_ImportLicencesList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListePOFacture Then

            Try
                ' POs for the vendor invoice are counted per third party with
                ' LIST_PORFSUPPINVOICETIERS.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_PORFSUPPINVOICETIERS, New Integer() {TypeDeListe.IDTiers}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPOCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_POList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' getListePOFacture is served by the vendor invoice service, and LIBELLE is
                ' translated under the PO status gate.
                dtListe = webVendorInvoice.getListePOFacture(TypeDeListe.IDTiers, "LIST_PO", LeTableau, User.IDUser, DisplayAll)
                If Constantes.FPS_COL_LISTEPO_STATUS_VISIBLE Then
                    For i = 0 To dtListe.Tables(0).Rows.Count - 1
                        dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                    Next
                End If
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingPOList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_POList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeRequisitionFacture Then

            Try
                ' Invoiceable requisitions are counted per third party with
                ' LIST_REQSINVOICEDTIERS.
                Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_REQSINVOICEDTIERS, New Integer() {TypeDeListe.IDTiers}, False, False)
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' Besides the third party, the call passes IDSite, FlgIntersite and FlgDS from
                ' TypeDeListe before the usual list name, filter, user and DisplayAll.
                dtListe = webCustomerInvoice.getListeRequisitionFacture(TypeDeListe.IDTiers, TypeDeListe.IDSite, TypeDeListe.FlgIntersite,
                                                                        TypeDeListe.FlgDS, "LIST_REQUISITION", LeTableau, User.IDUser, DisplayAll)
                If Constantes.FPS_COL_LISTEREQUISITION_STATUS_VISIBLE Then
                    For i = 0 To dtListe.Tables(0).Rows.Count - 1
                        dtListe.Tables(0).Rows(i)("LIBELLE") = ressource.GetString(CStr(dtListe.Tables(0).Rows(i)("LIBELLE")))
                    Next
                End If
                ' The form title is set only after the list call has succeeded. firstReq chooses a
                ' title that contains refClient. Otherwise FlgDS chooses between a title with
                ' refClient as %1 and refClientOrigine as %2, and a title with refClient alone.
                If TypeDeListe.firstReq Then
                    Text = ressource.GetString("Title_RequisitionsListCustomer").Replace("%", TypeDeListe.refClient)
                Else
                    If TypeDeListe.FlgDS Then
                        Text = ressource.GetString("Title_RequisitionsListCustomerDS_IS").Replace("%1", TypeDeListe.refClient).Replace("%2", TypeDeListe.refClientOrigine)
                    Else
                        Text = ressource.GetString("Title_RequisitionsListCustomerNotDS").Replace("%", TypeDeListe.refClient)
                    End If
                End If
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingRequisitionsList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_RequisitionsList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        ElseIf TypeOf TypeDeListe Is ListeBanette Then

            Try
                ' SubDocType chooses the tray counter from seven exact strings. Any other value
                ' makes no count call, so Cpt stays 0, and the tray list is still fetched.
                Select Case TypeDeListe.SubDocType
                    Case "BD_Quotation"
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_TRAYSQUOTATIONSSITE, New Integer() {TypeDeListe.IDSite}, False, False)
                    Case "BD_Requisition"
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_TRAYSREQUISITIONSSITE, New Integer() {TypeDeListe.IDSite}, False, False)
                    Case "BD_RFQ"
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_TRAYRFQSITE, New Integer() {TypeDeListe.IDSite}, False, False)
                    Case "BD_CustomerInvoice"
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_TRAYCUSTOMERINVOICESITE, New Integer() {TypeDeListe.IDSite}, False, False)
                    Case "BD_VendorInvoice"
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_TRAYVENDORINVOICESITE, New Integer() {TypeDeListe.IDSite}, False, False)
                    Case "BD_ExchangeFLAT"
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_TRAYFLATSITE, New Integer() {TypeDeListe.IDSite}, False, False)
                    Case "BD_RepairRequisition"
                        Cpt = webCounter.getTotalCounter(TalvoVia.RSCounter.Spread.LIST_TRAYREPAIRREQUISITIONSITE, New Integer() {TypeDeListe.IDSite}, False, False)
                End Select
            Catch Ex As Exception
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingTrayCount"), Ex.Message & vbCr & _
                                    Ex.StackTrace, ressource.GetString("Title_TraysList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
            End Try

            Try
                ' The tray list takes IDSite and SubDocType, with False as the last argument, and
                ' sends no filter.
                dtListe = webGeneralData.getListeTrayOutletForDoc(TypeDeListe.IDSite, TypeDeListe.SubDocType, False)
            Catch E1 As SoapException
                Dim FrmErreur As New FRM_Erreur(ressource.GetString("Error_GettingTrayList"), E1.Message & vbCr & E1.StackTrace, _
                                    ressource.GetString("Title_TraysList"), FRM_Erreur.MessageErreurIcone.Error)
                FrmErreur.ShowDialog()
                FrmErreur.Dispose()
                Exit Sub
            End Try

        End If

        ' The wait state ends before the grid is filled, and also, through Finally, when a branch
        ' leaves through Exit Sub after a list error.
        Finally
            ' FinAttente receives False.
            Call FinAttente(False)
        End Try

        ' The contacts, filled by hand below, take the columns of the FPS_COL_LISTECONTACT_*
        ' constants, which follow the fields read: each column is named after its field, as a bound
        ' list's column is (so MiseEnPageFiltre hides the ID* ones).
        If TypeOf TypeDeListe Is Liste AndAlso TypeDeListe.TypeListe = TypeListe.ListeContact Then
            ' The contact sheet is sized to FPS_COL_LISTECONTACT_DEPARTMENT + 1 columns. If that
            ' constant were 7, the sheet would get 8 columns, numbered 0 to 7, and the loop would
            ' name them after the first 8 fields of the result.
            FPS_LISTE_Sheet1.ColumnCount = FPS_COL_LISTECONTACT_DEPARTMENT + 1
            For i = 0 To FPS_COL_LISTECONTACT_DEPARTMENT
                ' DataField and the header label both take the field name at the same position, so
                ' the result's column order has to line up with the FPS_COL_LISTECONTACT_*
                ' constants.
                FPS_LISTE_Sheet1.Columns(i).DataField = dtListe.Tables(0).Columns(i).ColumnName
                FPS_LISTE_Sheet1.ColumnHeader.Columns(i).Label = dtListe.Tables(0).Columns(i).ColumnName
            Next
        End If

        ' Each branch of this fill is chosen by the list type. The contacts and empty locations
        ' are copied by hand, the part number lists and vendors are bound and then coloured, and
        ' the rest are bound as a whole DataSet.
        If dtListe.Tables(0).Rows.Count > 0 Then

            ' Clearing the rows first drops the earlier result before the new rows arrive.
            FPS_LISTE_Sheet1.RowCount = 0

            If TypeOf TypeDeListe Is Liste AndAlso TypeDeListe.TypeListe = TypeListe.ListeContact Then
                Dim NewHyper As FarPoint.Win.Spread.CellType.HyperLinkCellType

                ' The hand-filled contact sheet gets exactly one row per result row, so sheet row
                ' i matches table row i.
                FPS_LISTE_Sheet1.RowCount = dtListe.Tables(0).Rows.Count
                For i = 0 To dtListe.Tables(0).Rows.Count() - 1

                    ' Each row gets its own HyperLinkCellType, because the address text and the
                    ' mailto link are held by the cell type object rather than by the cell value.
                    NewHyper = New FarPoint.Win.Spread.CellType.HyperLinkCellType

                    ' The DBNull test runs first, and AndAlso stops there, so the comparison with
                    ' "" only meets a real value. A missing or empty MAIL leaves the cell type
                    ' without text or link.
                    If Not Convert.IsDBNull(dtListe.Tables(0).Rows(i)("MAIL")) AndAlso dtListe.Tables(0).Rows(i)("MAIL") <> "" Then
                        NewHyper.Text = dtListe.Tables(0).Rows(i)("MAIL")
                        NewHyper.Link = "mailto:" & dtListe.Tables(0).Rows(i)("MAIL")
                    End If

                    ' The ID columns are written as values; MiseEnPageFiltre hides them through
                    ' their names.
                    FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_IDCONTACT).Value = dtListe.Tables(0).Rows(i)("IDCONTACT")

                    ' A contact with no third party gets 0 instead of DBNull, so IDTIERS always
                    ' holds a number in the grid.
                    If Convert.IsDBNull(dtListe.Tables(0).Rows(i)("IDTIERS")) Then
                        FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_IDTIERS).Value = 0
                    Else
                        FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_IDTIERS).Value = dtListe.Tables(0).Rows(i)("IDTIERS")
                    End If

                    FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_NOM).Value = dtListe.Tables(0).Rows(i)("NOM")
                    FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_PRENOM).Value = dtListe.Tables(0).Rows(i)("PRENOM")
                    ' The mail cell gets a cell type, not a Value; the text shown comes from
                    ' NewHyper.Text.
                    FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_MAIL).CellType = NewHyper
                    FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_CODE).Value = dtListe.Tables(0).Rows(i)("CODE")
                    FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_TIERS).Value = dtListe.Tables(0).Rows(i)("TIERS")
                    FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_FUNCTION).Value = dtListe.Tables(0).Rows(i)("FONCTION")
                    FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTECONTACT_DEPARTMENT).Value = dtListe.Tables(0).Rows(i)("DEPARTEMENT")
                Next
            ElseIf TypeOf TypeDeListe Is Liste AndAlso TypeDeListe.TypeListe = TypeListe.ListePN OrElse
                TypeOf TypeDeListe Is ListePNInterchange OrElse TypeOf TypeDeListe Is ListePNKit OrElse TypeOf TypeDeListe Is ListeInterchangePN Then
                ' The grid is bound to the first table here, not to the DataSet. The colour loop
                ' then addresses the sheet rows by the same index as the table rows.
                FPS_LISTE_Sheet1.DataSource = dtListe.Tables(0)
                For i = 0 To dtListe.Tables(0).Rows.Count() - 1
                    ' A row whose IDDEPOT compares equal to Nothing is drawn in red. Every other
                    ' row gets K_COLOR_SPREAD_CELLFORECOLOR back explicitly, so colours from an
                    ' earlier result do not carry over.
                    If dtListe.Tables(0).Rows(i)("IDDEPOT") = Nothing Then
                        FPS_LISTE_Sheet1.Rows(i).ForeColor = Color.Red
                    Else
                        FPS_LISTE_Sheet1.Rows(i).ForeColor = K_COLOR_SPREAD_CELLFORECOLOR
                    End If
                Next
            ElseIf TypeOf TypeDeListe Is ListeLocaVides Then
                ' Empty locations are copied by hand, one sheet row per result row.
                FPS_LISTE_Sheet1.RowCount = dtListe.Tables(0).Rows.Count
                For i = 0 To dtListe.Tables(0).Rows.Count() - 1
                    ' Each field is copied only when the result has a column of that name; a
                    ' missing field leaves that grid column empty.
                    If dtListe.Tables(0).Columns.Contains("IDLOCALISATION") Then
                        FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTELOCATION_IDLOCATION).Value = dtListe.Tables(0).Rows(i)("IDLOCALISATION")
                    End If
                    If dtListe.Tables(0).Columns.Contains("LIBELLE") Then
                        FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTELOCATION_LIBELLE).Value = dtListe.Tables(0).Rows(i)("LIBELLE")
                    End If
                    If dtListe.Tables(0).Columns.Contains("UTILISE") Then
                        Dim strLocation As String
                        ' UTILISE is turned into one letter: 0 gives "N", 1 gives "Y" and 2 gives
                        ' "E".
                        Select Case CInt(dtListe.Tables(0).Rows(i)("UTILISE"))
                            Case 0
                                strLocation = "N"
                            Case 1
                                strLocation = "Y"
                            Case 2
                                strLocation = "E"
                        End Select
                        FPS_LISTE_Sheet1.Cells(i, FPS_COL_LISTELOCATION_USED).Value = strLocation
                    End If
                Next
            ElseIf TypeOf TypeDeListe Is Liste AndAlso TypeDeListe.TypeListe = TypeListe.ListeFournisseur Then
                ' Vendors are bound to the first table, so their rows can be coloured by index.
                FPS_LISTE_Sheet1.DataSource = dtListe.Tables(0)
                For i = 0 To dtListe.Tables(0).Rows.Count() - 1
                    ' A vendor whose approved value is 0 or less is drawn in red; 1 or more
                    ' restores K_COLOR_SPREAD_CELLFORECOLOR.
                    If dtListe.Tables(0).Rows(i)("approved") <= 0 Then
                        FPS_LISTE_Sheet1.Rows(i).ForeColor = Color.Red
                    Else
                        FPS_LISTE_Sheet1.Rows(i).ForeColor = K_COLOR_SPREAD_CELLFORECOLOR
                    End If
                Next
            Else
                'Tous
                FPS_LISTE_Sheet1.DataSource = dtListe
            End If
        Else
            ' With no rows returned, the grid is emptied, so results from an earlier filter are
            ' not left on screen. A bound list takes the columns of the empty result; the two lists
            ' filled by hand keep theirs.
            If TypeOf TypeDeListe Is ListeLocaVides OrElse (TypeOf TypeDeListe Is Liste AndAlso TypeDeListe.TypeListe = TypeListe.ListeContact) Then
                ' The two hand-filled lists keep their columns, so clearing the rows is enough.
                FPS_LISTE_Sheet1.RowCount = 0
            Else
                ' Binding the empty table clears the grid.
                FPS_LISTE_Sheet1.DataSource = dtListe.Tables(0)
            End If
            ' The unknown part number message needs a filter to have been read. An empty result
            ' with LeTableau set to Nothing shows nothing.
            If Not LeTableau Is Nothing Then
                If (TypeOf TypeDeListe Is Liste) Then
                    ' For a ListePN, the message also depends on m_flgMsgUnknownPN.
                    If (TypeDeListe.TypeListe = TypeListe.ListePN) And (m_flgMsgUnknownPN) Then
                        System.Windows.Forms.MessageBox.Show(ressource.GetString("Message_UnknownPartNumber"), ressource.GetString("Title_PN"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                    End If
                ElseIf (TypeOf TypeDeListe Is ListePNInterchange) Then
                    ' For ListePNInterchange, ListePNKit, ListeInterchangePN and
                    ' ListeInterchangePNAndObsoletes the message is shown without that flag.
                    System.Windows.Forms.MessageBox.Show(ressource.GetString("Message_UnknownPartNumber"), ressource.GetString("Title_PN"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                ElseIf (TypeOf TypeDeListe Is ListePNKit) Then
                    System.Windows.Forms.MessageBox.Show(ressource.GetString("Message_UnknownPartNumber"), ressource.GetString("Title_PN"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                ElseIf (TypeOf TypeDeListe Is ListeInterchangePN) OrElse (TypeOf TypeDeListe Is ListeInterchangePNAndObsoletes) Then
                    System.Windows.Forms.MessageBox.Show(ressource.GetString("Message_UnknownPartNumber"), ressource.GetString("Title_PN"), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                End If

            End If
        End If

        ' With an empty grid, the row-based context menu entries are disabled, and enabled again
        ' when rows come back. Only entries that are visible are changed.
        If CTXMNU_VIEW.Visible Then CTXMNU_VIEW.Enabled = FPS_LISTE_Sheet1.RowCount > 0
        ' The delete entry follows the same rule as the view entry above.
        If CTXMNU_DEL.Visible Then CTXMNU_DEL.Enabled = FPS_LISTE_Sheet1.RowCount > 0
        If CTXMNU_DUPLICATETO_CUSTOMER.Visible Then CTXMNU_DUPLICATETO_CUSTOMER.Enabled = FPS_LISTE_Sheet1.RowCount > 0
        If CTXMNU_DUPLICATETO_VENDOR.Visible Then CTXMNU_DUPLICATETO_VENDOR.Enabled = FPS_LISTE_Sheet1.RowCount > 0
        If CTXMNU_TRANSFORMTOREQUISITION.Visible Then CTXMNU_TRANSFORMTOREQUISITION.Enabled = FPS_LISTE_Sheet1.RowCount > 0
        If CTXMNU_TRANSFORMTOREPAIRREQUISITION.Visible Then CTXMNU_TRANSFORMTOREPAIRREQUISITION.Enabled = FPS_LISTE_Sheet1.RowCount > 0
        If CTXMNU_TRANSFORMTOPO.Visible Then CTXMNU_TRANSFORMTOPO.Enabled = FPS_LISTE_Sheet1.RowCount > 0
        If CTXMNU_PRINT.Visible Then CTXMNU_PRINT.Enabled = FPS_LISTE_Sheet1.RowCount > 0

        ' The header joins Header_Filters, a space and Various_Counter, in which %1 becomes the
        ' number of rows returned and %2 becomes Cpt. For example, 50 rows against a total of 1200
        ' put 50 in place of %1 and 1200 in place of %2. The Integer values are turned into text
        ' by VB's implicit conversion.
        FPS_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " &
            ressource.GetString("Various_Counter").Replace("%1", dtListe.Tables(0).Rows.Count).Replace("%2", Cpt)

        ' Only the local reference is dropped. A bound sheet still points to the table or DataSet
        ' through DataSource, so its rows stay on screen.
        dtListe = Nothing
    End Sub
#End Region

End Class
