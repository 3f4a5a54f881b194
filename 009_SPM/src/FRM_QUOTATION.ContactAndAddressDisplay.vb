' Fills the quotation form's comment tab caption, its contacts grid and its invoicing and delivery
' address fields from the Quotation object. Contacts and addresses are loaded through webQuotation
' by Quotation.IDDevis; an address can instead be copied from a supplied CCoordonnees, which marks
' the form as changed. Both loaders wrap their work between DebutAttente and FinAttente(False).
' When a service call throws, the error is shown in an FRM_Erreur dialog and the display goes on
' from whatever value the Quotation property already holds. EtatsContacts is sized in step with
' the grid rows so both share the same indexes.
Imports TalvoVia
Imports TalvoVia.Third
Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument, I_Document_InfosAble




    ''' <summary>
    ''' Shows image 0 on the comment tab when the comment box holds text, and pads the caption with
    ''' eight leading spaces. Trimming before padding keeps repeated calls from stacking spaces:
    ''' "Notes" always becomes eight spaces plus "Notes". When the box is empty, the padding is
    ''' trimmed off and ImageIndex -1 removes the image.
    ''' </summary>
    Private Sub MiseAJourInfosBulle()

        Dim Texte As String
        If RTB_COMMENT.Text <> "" Then

            TAB_COMMENT.ImageIndex = 0
            Texte = TAB_COMMENT.Text
            Texte = Texte.Trim
            Texte = "        " & Texte
            TAB_COMMENT.Text = Texte
        Else
            Texte = TAB_COMMENT.Text
            TAB_COMMENT.Text = Texte.Trim
            TAB_COMMENT.ImageIndex = -1
        End If
    End Sub

    ''' <summary>
    '''  Affiche les infos contact
    ''' </summary>
    Private Sub AfficheInfosContact()
        ' The service call below catches its own errors, so a failed fetch still reaches
        ' FinAttente at the end.
        DebutAttente()
        Dim Index As Integer
        'récupération des infos contact
        Try
            ' If this throws, Quotation.Contact keeps its previous value, and the grid below is
            ' rebuilt from that value or cleared if it is Nothing.
            Quotation.Contact = webQuotation.getInfosContact(Quotation.IDDevis, "QUOTATION_CONTACT", User.IDUser)
        Catch ex As Exception
            Dim Err As New FRM_Erreur(ressource.GetString("Error_GettingContactsList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
            Err.ShowDialog()
            Err.Dispose()

        End Try


        If Not Quotation.Contact Is Nothing Then
            'affichage des contacts
            FPS_CONTACT_Sheet1.RowCount = 0

            ' Clearing the rows first drops any earlier content. Upper bound plus one is the
            ' contact count: three contacts give upper bound 2, so 3 rows and EtatsContacts
            ' indexes 0 to 2.
            FPS_CONTACT_Sheet1.RowCount = Quotation.Contact.GetUpperBound(0) + 1
            ' ReDim without Preserve discards earlier states, and each contact is then marked
            ' Inchange because it has just been loaded.
            ReDim EtatsContacts(Quotation.Contact.GetUpperBound(0))
            For Index = 0 To (Quotation.Contact.GetUpperBound(0))
                EtatsContacts(Index) = Etat.Inchange
                ' Stores the array position in the INDEX column, linking the row to the
                ' Quotation.Contact and EtatsContacts entries at the same index.
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_INDEX).Value = Index
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_LASTNAME).Value = Quotation.Contact(Index).Nom
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_FIRSTNAME).Value = Quotation.Contact(Index).Prenom
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_PHONE).Value = Quotation.Contact(Index).Tel
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_MOBILE).Value = Quotation.Contact(Index).Portable
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_FAX).Value = Quotation.Contact(Index).Fax
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_MAIL).Value = Quotation.Contact(Index).Mail
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_FUNCTION).Value = Quotation.Contact(Index).Fonction
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_DEPARTMENT).Value = Quotation.Contact(Index).Departement
                FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_DEFAULT).Value = Quotation.Contact(Index).Defaut
                ' The site cell is set only when IDSite is non-zero. A site id with no name shows
                ' the localized main-site label, and IDSite 0 leaves the cell empty.
                If Quotation.Contact(Index).IDSite <> 0 Then
                    If Quotation.Contact(Index).NomSite = "" Then
                        FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_SITE).Value = ressource.GetString("Various_MainSite")
                    Else
                        FPS_CONTACT_Sheet1.Cells(Index, Constantes.FPS_COL_QUOTATION_CONTACT_SITE).Value = Quotation.Contact(Index).NomSite
                    End If
                End If
            Next
        Else
            FPS_CONTACT_Sheet1.RowCount = 0
        End If
        FinAttente(False)
    End Sub

    ''' <summary>
    ''' Affiche les infos de facturation ou de livraison
    ''' </summary>
    Private Sub AfficheInfosCoord(ByVal TypeCoord As Char, Optional ByVal Coord As CCoordonnees = Nothing)

        DebutAttente()
        Select Case TypeCoord
            Case "F"c
                If Coord Is Nothing Then


                    'récupération des infos de facturation
                    Try
                        Quotation.CoordFact = webQuotation.getInfosCoord("F"c, Quotation.IDDevis)

                    Catch ex As Exception
                        Dim Err As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
                        Err.ShowDialog()
                        Err.Dispose()
                    End Try
                Else
                    ' A new CCoordonnees receives the fields one by one, so Quotation.CoordFact is
                    ' a distinct object from the one passed in.
                    Quotation.CoordFact = New CCoordonnees
                    Quotation.CoordFact.IDCoord = Coord.IDCoord
                    Quotation.CoordFact.NomSite = Coord.NomSite
                    Quotation.CoordFact.Adresse1 = Coord.Adresse1
                    Quotation.CoordFact.Adresse2 = Coord.Adresse2
                    Quotation.CoordFact.Adresse3 = Coord.Adresse3
                    Quotation.CoordFact.ZC = Coord.ZC
                    Quotation.CoordFact.Ville = Coord.Ville
                    Quotation.CoordFact.Etat = Coord.Etat
                    Quotation.CoordFact.IDPays = Coord.IDPays
                    Quotation.CoordFact.Tel = Coord.Tel
                    Quotation.CoordFact.Fax = Coord.Fax
                    Quotation.CoordFact.Mail = Coord.Mail
                    ' Only the local parameter is cleared. The caller's object is untouched.
                    Coord = Nothing
                    ' ChangementCoordFact records that the invoicing address was replaced, and
                    ' SetChangement flags the form as modified.
                    ChangementCoordFact = True
                    SetChangement()
                End If
                If Not Quotation.CoordFact Is Nothing Then

                    TBX_INVOICING_SITE.Text = Quotation.CoordFact.NomSite
                    TBX_INVOICING_ADDRESS_1.Text = Quotation.CoordFact.Adresse1
                    TBX_INVOICING_ADDRESS_2.Text = Quotation.CoordFact.Adresse2
                    TBX_INVOICING_ADDRESS_3.Text = Quotation.CoordFact.Adresse3
                    TBX_INVOICING_ZC.Text = Quotation.CoordFact.ZC
                    TBX_INVOICING_CITY.Text = Quotation.CoordFact.Ville
                    TBX_INVOICING_STATE.Text = Quotation.CoordFact.Etat
                    TBX_INVOICING_PHONE.Text = Quotation.CoordFact.Tel
                    TBX_INVOICING_FAX.Text = Quotation.CoordFact.Fax
                    TBX_INVOICING_MAIL.Text = Quotation.CoordFact.Mail
                    ' An IDPays of 0 leaves the country combo on its current selection.
                    If Quotation.CoordFact.IDPays <> 0 Then

                        Dim item As Object
                        ' Each item is selected in turn until its SelectedValue equals IDPays. If
                        ' none matches, the loop ends with the last item selected.
                        For Each item In CBX_INVOICING_COUNTRY.Items
                            CBX_INVOICING_COUNTRY.SelectedItem = item
                            If CBX_INVOICING_COUNTRY.SelectedValue = Quotation.CoordFact.IDPays Then
                                Exit For
                            End If
                        Next

                    End If
                Else
                    TBX_INVOICING_SITE.Text = ""
                    TBX_INVOICING_ADDRESS_1.Text = ""
                    TBX_INVOICING_ADDRESS_2.Text = ""
                    TBX_INVOICING_ADDRESS_3.Text = ""
                    TBX_INVOICING_ZC.Text = ""
                    TBX_INVOICING_CITY.Text = ""
                    TBX_INVOICING_STATE.Text = ""
                    TBX_INVOICING_PHONE.Text = ""
                    TBX_INVOICING_FAX.Text = ""
                    TBX_INVOICING_MAIL.Text = ""
                    ' With no invoicing address, every field is blanked and the country combo
                    ' returns to its first entry.
                    CBX_INVOICING_COUNTRY.SelectedIndex = 0
                End If

            ' The delivery branch works like the invoicing one, using CoordLiv, ChangementCoordLiv
            ' and the DELIVERY controls.
            Case "L"c
                If Coord Is Nothing Then
                    'récupération des infos de livraison
                    Try
                        ' On failure, CoordLiv keeps its previous value and the fields below show
                        ' it, or are blanked if it is Nothing.
                        Quotation.CoordLiv = webQuotation.getInfosCoord("L"c, Quotation.IDDevis)
                    Catch ex As Exception
                        Dim Err As New FRM_Erreur(ressource.GetString("Error_GettingAddressInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Quotation"), FRM_Erreur.MessageErreurIcone.Error)
                        Err.ShowDialog()
                        Err.Dispose()
                    End Try
                Else
                    Quotation.CoordLiv = New CCoordonnees
                    Quotation.CoordLiv.IDCoord = Coord.IDCoord
                    Quotation.CoordLiv.NomSite = Coord.NomSite
                    Quotation.CoordLiv.Adresse1 = Coord.Adresse1
                    Quotation.CoordLiv.Adresse2 = Coord.Adresse2
                    Quotation.CoordLiv.Adresse3 = Coord.Adresse3
                    Quotation.CoordLiv.ZC = Coord.ZC
                    Quotation.CoordLiv.Ville = Coord.Ville
                    Quotation.CoordLiv.Etat = Coord.Etat
                    Quotation.CoordLiv.IDPays = Coord.IDPays
                    Quotation.CoordLiv.Tel = Coord.Tel
                    Quotation.CoordLiv.Fax = Coord.Fax
                    Quotation.CoordLiv.Mail = Coord.Mail
                    Coord = Nothing
                    ' ChangementCoordLiv records that the delivery address was replaced, apart
                    ' from the invoicing flag.
                    ChangementCoordLiv = True
                    SetChangement()
                End If
                If Not Quotation.CoordLiv Is Nothing Then

                    TBX_DELIVERY_SITE.Text = Quotation.CoordLiv.NomSite
                    TBX_DELIVERY_ADDRESS_1.Text = Quotation.CoordLiv.Adresse1
                    TBX_DELIVERY_ADDRESS_2.Text = Quotation.CoordLiv.Adresse2
                    TBX_DELIVERY_ADDRESS_3.Text = Quotation.CoordLiv.Adresse3
                    TBX_DELIVERY_ZC.Text = Quotation.CoordLiv.ZC
                    TBX_DELIVERY_CITY.Text = Quotation.CoordLiv.Ville
                    TBX_DELIVERY_STATE.Text = Quotation.CoordLiv.Etat
                    TBX_DELIVERY_PHONE.Text = Quotation.CoordLiv.Tel
                    TBX_DELIVERY_FAX.Text = Quotation.CoordLiv.Fax
                    TBX_DELIVERY_MAIL.Text = Quotation.CoordLiv.Mail
                    If Quotation.CoordLiv.IDPays <> 0 Then

                        Dim item As Object
                        ' Same selection search as for invoicing. If no item matches, the last
                        ' item stays selected.
                        For Each item In CBX_DELIVERY_COUNTRY.Items
                            CBX_DELIVERY_COUNTRY.SelectedItem = item
                            If CBX_DELIVERY_COUNTRY.SelectedValue = Quotation.CoordLiv.IDPays Then
                                Exit For
                            End If
                        Next

                    End If
                Else
                    TBX_DELIVERY_SITE.Text = ""
                    TBX_DELIVERY_ADDRESS_1.Text = ""
                    TBX_DELIVERY_ADDRESS_2.Text = ""
                    TBX_DELIVERY_ADDRESS_3.Text = ""
                    TBX_DELIVERY_ZC.Text = ""
                    TBX_DELIVERY_CITY.Text = ""
                    TBX_DELIVERY_STATE.Text = ""
                    TBX_DELIVERY_PHONE.Text = ""
                    TBX_DELIVERY_FAX.Text = ""
                    TBX_DELIVERY_MAIL.Text = ""
                    ' Resets the delivery country to the first entry when no delivery address
                    ' exists.
                    CBX_DELIVERY_COUNTRY.SelectedIndex = 0
                End If
        End Select
        ' FinAttente(False) closes the wait started by DebutAttente for both the "F" and "L"
        ' paths.
        FinAttente(False)

    End Sub

End Class
