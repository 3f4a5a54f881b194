' Prepares and fills the forwarding-agent form: it lays out the site and contact grids with their
' filter grids, and loads the agent's general details and site list from web services.
' MiseEnFormeSpread has to run before AfficheInfosCoord, because the fill writes cells by the
' column constants laid out there and reads its filter values from the filter sheet set up there.
' AfficheInfosTransitaire needs ForwardAgent.IDTiers to be set beforehand, and it replaces the
' whole ForwardAgent object with the service result. AfficheInfosCoord then stores the site array
' on that object and keeps EtatsCoordonnees as a parallel array with one state per site row.
Imports TalvoVia

Partial Public Class FRM_ForwardAgent
   Inherits Form
   Implements I_MdiDocument

#Region "Initialisation"

   ''' <summary>
   ''' Builds one column-description array per grid and passes it to both the main grid and its
   ''' filter grid, so the filter cells sit above the same columns they filter. Each array slot is
   ''' addressed by a Constantes index, so those constants must stay within the array bounds (0 to 8
   ''' for sites, 0 to 10 for contacts). Text columns are locked, while the default checkbox and,
   ''' for sites, the currency and VAT columns are left editable.
   ''' </summary>
   Private Sub MiseEnFormeSpread()
      ' Dim with upper bound 8 gives nine slots, one for each site column set below: index, name,
      ' phone, fax, mail, city, default, currency and VAT.
      Dim speadColForSite(8) As SpreadColumn

      ' This hidden numeric column receives the row's position in ForwardAgent.Coordonnees,
      ' written by AfficheInfosCoord. That ties a grid row to its entry in Coordonnees and
      ' EtatsCoordonnees.
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).HeaderText = "INDEX"
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Width = Constantes.FPS_COLWIDTH_ID
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Visible = False
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

      ' Header texts come from the resource manager, so their wording follows the loaded resources
      ' rather than this code.
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_NAME).HeaderText = ressource.GetString("Header_Name")
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_NAME).Width = Constantes.FPS_COLWIDTH_THIRD
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_NAME).Visible = Constantes.FPS_COL_FORWARDAGENT_SITE_NAME_VISIBLE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_NAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_NAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_NAME).Locked = True

      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_PHONE).HeaderText = ressource.GetString("Header_Phone")
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_PHONE).Width = Constantes.FPS_COLWIDTH_PHONE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_PHONE).Visible = Constantes.FPS_COL_FORWARDAGENT_SITE_PHONE_VISIBLE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_PHONE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_PHONE).Locked = True

      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_FAX).HeaderText = ressource.GetString("Header_Fax")
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_FAX).Width = Constantes.FPS_COLWIDTH_PHONE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_FAX).Visible = Constantes.FPS_COL_FORWARDAGENT_SITE_FAX_VISIBLE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_FAX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_FAX).Locked = True

      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_MAIL).HeaderText = ressource.GetString("Header_Mail")
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_MAIL).Width = Constantes.FPS_COLWIDTH_MAIL
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_MAIL).Visible = Constantes.FPS_COL_FORWARDAGENT_SITE_MAIL_VISIBLE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_MAIL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_MAIL).Locked = True

      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CITY).HeaderText = ressource.GetString("Header_City")
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CITY).Width = Constantes.FPS_COLWIDTH_CITY
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CITY).Visible = Constantes.FPS_COL_FORWARDAGENT_SITE_CITY_VISIBLE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CITY).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CITY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CITY).Locked = True

      ' The default flag is the only site checkbox column and stays unlocked, unlike the locked
      ' text columns above it.
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_DEFAULT).HeaderText = ressource.GetString("Header_Default")
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_DEFAULT).Width = Constantes.FPS_COLWIDTH_DEFAULT
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_DEFAULT).Visible = Constantes.FPS_COL_FORWARDAGENT_SITE_DEFAULT_VISIBLE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_DEFAULT).Locked = False

      ' No cell type is set for currency or VAT here. AfficheInfosCoord stores an ID in these
      ' cells, or -1 when the site has none.
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CURRENCY).HeaderText = ressource.GetString("Header_Currency")
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CURRENCY).Width = Constantes.FPS_COLWIDTH_CURRENCY
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CURRENCY).Visible = Constantes.FPS_COL_FORWARDAGENT_SITE_CURRENCY_VISIBLE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_CURRENCY).Locked = False

      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_VAT).HeaderText = ressource.GetString("Header_VAT")
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_VAT).Width = Constantes.FPS_COLWIDTH_VAT
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_VAT).Visible = Constantes.FPS_COL_FORWARDAGENT_SITE_VAT_VISIBLE
      speadColForSite(Constantes.FPS_COL_FORWARDAGENT_SITE_VAT).Locked = False

      ' The same column array feeds the site grid and its filter grid. Changing a column here
      ' therefore changes both, and also the filter array that getTableauFiltre later reads in
      ' AfficheInfosCoord.
      InitSpread(FPS_SITE_ADDRESS, speadColForSite, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
      InitSpreadFiltre(FPS_SITE_ADDRESS_FILTRE, speadColForSite)

      ' Upper bound 10 gives eleven slots: index, last name, first name, phone, mobile, fax, mail,
      ' site, default, function and department.
      Dim speadColForContact(10) As SpreadColumn

      ' This hidden numeric index column mirrors the one in the site grid.
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).HeaderText = "INDEX"
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Width = Constantes.FPS_COLWIDTH_ID
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).Visible = False
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).CellType = New FarPoint.Win.Spread.CellType.NumberCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_INDEX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left

      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_LASTNAME).HeaderText = ressource.GetString("Header_LastName")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_LASTNAME).Width = Constantes.FPS_COLWIDTH_LASTNAME
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_LASTNAME).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_LASTNAME_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_LASTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_LASTNAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_LASTNAME).Locked = True

      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FIRSTNAME).HeaderText = ressource.GetString("Header_FirstName")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FIRSTNAME).Width = Constantes.FPS_COLWIDTH_FIRSTNAME
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FIRSTNAME).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_FIRSTNAME_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FIRSTNAME).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FIRSTNAME).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FIRSTNAME).Locked = True

      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_PHONE).HeaderText = ressource.GetString("Header_Phone")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_PHONE).Width = Constantes.FPS_COLWIDTH_PHONE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_PHONE).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_PHONE_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_PHONE).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_PHONE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_PHONE).Locked = True

      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MOBILE).HeaderText = ressource.GetString("Header_Mobile")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MOBILE).Width = Constantes.FPS_COLWIDTH_PHONE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MOBILE).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_MOBILE_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MOBILE).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MOBILE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MOBILE).Locked = True

      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FAX).HeaderText = ressource.GetString("Header_Fax")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FAX).Width = Constantes.FPS_COLWIDTH_PHONE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FAX).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_FAX_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FAX).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FAX).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FAX).Locked = True

      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MAIL).HeaderText = ressource.GetString("Header_Mail")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MAIL).Width = Constantes.FPS_COLWIDTH_MAIL
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MAIL).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_MAIL_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MAIL).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MAIL).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_MAIL).Locked = True

      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_SITE).HeaderText = ressource.GetString("Header_Site")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_SITE).Width = Constantes.FPS_COLWIDTH_THIRD
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_SITE).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_SITE_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_SITE).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_SITE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Left
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_SITE).Locked = True

      ' As in the site grid, the contact default flag is an unlocked checkbox, so it can be
      ' toggled while the text columns cannot.
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEFAULT).HeaderText = ressource.GetString("Header_Default")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEFAULT).Width = Constantes.FPS_COLWIDTH_DEFAULT
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEFAULT).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEFAULT_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEFAULT).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEFAULT).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEFAULT).Locked = False

      ' Function and department set no horizontal alignment, unlike the other text columns, and
      ' are left with whatever InitSpread applies.
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FUNCTION).HeaderText = ressource.GetString("Header_Function")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FUNCTION).Width = Constantes.FPS_COLWIDTH_FUNCTION
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FUNCTION).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_FUNCTION_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FUNCTION).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_FUNCTION).Locked = True

      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEPARTMENT).HeaderText = ressource.GetString("Header_Department")
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEPARTMENT).Width = Constantes.FPS_COLWIDTH_DEPARTMENT
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEPARTMENT).Visible = Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEPARTMENT_VISIBLE
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEPARTMENT).CellType = New FarPoint.Win.Spread.CellType.TextCellType()
      speadColForContact(Constantes.FPS_COL_FORWARDAGENT_CONTACT_DEPARTMENT).Locked = True

      ' The contact grid and its filter grid share one column array, the same pairing as the site
      ' grids.
      InitSpread(FPS_CONTACT, speadColForContact, 0, FarPoint.Win.Spread.OperationMode.ExtendedSelect, 18, True)
      InitSpreadFiltre(FPS_CONTACT_FILTRE, speadColForContact)

   End Sub

   ''' <summary>
   ''' Reloads the agent's general information by IDTiers and copies it into the header caption,
   ''' text boxes, combos and main-address fields. Only a SoapException is caught. In that case an
   ''' error dialog is shown and the method returns before touching any control, so the form keeps
   ''' what it displayed before.
   ''' </summary>
   Private Sub AfficheInfosTransitaire()
      Try
         ' The returned object replaces ForwardAgent entirely. Any data held on the old instance,
         ' such as a previously loaded Coordonnees array, is only what the service puts in the new
         ' one.
         ForwardAgent = webForwardAgent.getGeneralInfos(ForwardAgent.IDTiers)
      Catch ex As Web.Services.Protocols.SoapException
         ' Chr(13) puts the stack trace on a new line below the service message in the error
         ' dialog's detail text.
         Dim dlgerr As New FRM_Erreur(ressource.GetString("Error_GettingForwardAgentInfo"), ex.Message & Chr(13) & ex.StackTrace, _
                                       ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
         dlgerr.ShowDialog()
         dlgerr.Dispose()
         Exit Sub
      End Try

      ' The code and name are appended to the current caption, not written over it. For example,
      ' "Forward agent" becomes "Forward agent -- C01 - Acme", and a second call would append " --
      ' C01 - Acme" again.
      Me.Text = Text & " -- " & ForwardAgent.Code & " - " & ForwardAgent.Nom
      TBX_CODE.Text = ForwardAgent.Code
      TBX_NAME.Text = ForwardAgent.Nom
      TBX_MAIN_WEBSITE.Text = ForwardAgent.SiteWeb
      TBX_NOTE.Text = ForwardAgent.Commentaire

      ' An ID of 0 means no value, so the combo is left as it is. Otherwise items are selected one
      ' by one until SelectedValue matches. If nothing matches, the currency combo is then left
      ' with no selection, while the combos below keep the last item selected. Each assignment
      ' can raise the combo's selection-change events.
      If ForwardAgent.IDDevise <> 0 Then
         For Each item In CBX_CURRENCY.Items
            CBX_CURRENCY.SelectedItem = item
            If CBX_CURRENCY.SelectedValue = ForwardAgent.IDDevise Then
               Exit For
            End If
         Next
         If CBX_CURRENCY.SelectedValue <> ForwardAgent.IDDevise Then
            CBX_CURRENCY.SelectedIndex = -1
         End If
      End If

      ' Payment delay, VAT and reliability use the same match-by-SelectedValue loop as currency,
      ' but without the reset to -1 afterwards.
      If ForwardAgent.IDDelaisPaiement <> 0 Then
         For Each item In CBX_DELAY_PAYMENT.Items
            CBX_DELAY_PAYMENT.SelectedItem = item
            If CBX_DELAY_PAYMENT.SelectedValue = ForwardAgent.IDDelaisPaiement Then
               Exit For
            End If
         Next
      End If

      If ForwardAgent.IDTVA <> 0 Then
         For Each item In CBX_VAT.Items
            CBX_VAT.SelectedItem = item
            If CBX_VAT.SelectedValue = ForwardAgent.IDTVA Then
               Exit For
            End If
         Next
      End If

      If ForwardAgent.IDCredibilite <> 0 Then
         For Each item In CBX_RELIABILITY.Items
            CBX_RELIABILITY.SelectedItem = item
            If CBX_RELIABILITY.SelectedValue = ForwardAgent.IDCredibilite Then
               Exit For
            End If
         Next
      End If

      ' Adresse Principale
      If ForwardAgent.CoordPrinc IsNot Nothing Then
         ' The main-address boxes are filled only when CoordPrinc exists. When it is Nothing, they
         ' keep whatever text they already had.
         TBX_MAIN_ADDRESS_1.Text = ForwardAgent.CoordPrinc.Adresse1
         TBX_MAIN_ADDRESS_2.Text = ForwardAgent.CoordPrinc.Adresse2
         TBX_MAIN_ADDRESS_3.Text = ForwardAgent.CoordPrinc.Adresse3
         TBX_MAIN_ZC.Text = ForwardAgent.CoordPrinc.ZC
         TBX_MAIN_CITY.Text = ForwardAgent.CoordPrinc.Ville
         TBX_MAIN_STATE.Text = ForwardAgent.CoordPrinc.Etat
         TBX_MAIN_PHONE.Text = ForwardAgent.CoordPrinc.Tel
         TBX_MAIN_FAX.Text = ForwardAgent.CoordPrinc.Fax
         TBX_MAIN_MAIL.Text = ForwardAgent.CoordPrinc.Mail

         ' The country combo is matched the same way as the combos above. A zero country ID, or
         ' one with no match, leaves the combo as it stood or on its last item.
         If ForwardAgent.CoordPrinc.IDPays <> 0 Then
            For Each item In CBX_MAIN_ADDRESS_COUNTRY.Items
               CBX_MAIN_ADDRESS_COUNTRY.SelectedItem = item
               If CBX_MAIN_ADDRESS_COUNTRY.SelectedValue = ForwardAgent.CoordPrinc.IDPays Then
                  Exit For
               End If
            Next
         End If
      End If
   End Sub

   ''' <summary>
   ''' Refreshes the site grid between DebutAttente and FinAttente. It reads the filter row, asks
   ''' for the total site count and the filtered site list, rebuilds the rows and state array, and
   ''' shows "shown of total" in the filter header. Each service call has its own catch that shows a
   ''' dialog and carries on. A failed count leaves totalCounter at 0, and a failed list leaves
   ''' ForwardAgent.Coordonnees as it was before the call. DisplayAll is passed through to the list
   ''' service unchanged.
   ''' </summary>
   Private Sub AfficheInfosCoord(Optional ByVal DisplayAll As Boolean = False)
      Dim totalCounter As Integer


      DebutAttente()

      ' The filter values come from the filter sheet that MiseEnFormeSpread built with the site
      ' column array, so their positions follow the site column constants.
      Dim Filtre() As String = getTableauFiltre(FPS_SITE_ADDRESS_FILTRE_Sheet1, False)


      Try
         ' The count is requested for this agent's IDTiers only. Its result is used only in the
         ' header label at the end, never to size the grid.
         totalCounter = webCounter.getTotalCounter(RSCounter.Spread.FORWARDAGENT_SITE, New Integer() {ForwardAgent.IDTiers}, False, False)
      Catch ex As Exception
         Dim dlgerr As New FRM_Erreur(ressource.GetString("Error_GettingSiteCount"), ex.Message & Chr(13) & ex.StackTrace, _
                                        ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
         dlgerr.ShowDialog()
         dlgerr.Dispose()
      End Try

      Try
         ' The list is filtered on the server using the filter array, the current user's ID and
         ' DisplayAll. The grid shows exactly the rows returned.
         ForwardAgent.Coordonnees = webForwardAgent.getInfosCoord(ForwardAgent.IDTiers, "C"c, "FORWARDAGENT_SITE", Filtre, User.IDUser, DisplayAll)
      Catch ex As Exception
         Dim dlgerr As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message & Chr(13) & ex.StackTrace, _
                                       ressource.GetString("Title_ForwardAgent"), FRM_Erreur.MessageErreurIcone.Error)
         dlgerr.ShowDialog()
         dlgerr.Dispose()
      End Try

      If ForwardAgent.Coordonnees IsNot Nothing Then
         ' ReDim without Preserve recreates the state array at the list's size, and the loop below
         ' marks every entry Inchange. Any states tracked before the refresh are dropped. For
         ' example, 3 sites give an upper bound of 2, states 0 to 2 and a RowCount of 3.
         ReDim EtatsCoordonnees(ForwardAgent.Coordonnees.GetUpperBound(0))
         FPS_SITE_ADDRESS_Sheet1.RowCount = ForwardAgent.Coordonnees.GetUpperBound(0) + 1

         For i As Integer = 0 To ForwardAgent.Coordonnees.GetUpperBound(0)
            EtatsCoordonnees(i) = Etat.Inchange

            ' The row position i is stored in the hidden index column, so row i's data and state
            ' stay at Coordonnees(i) and EtatsCoordonnees(i).
            FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_INDEX).Value = i
            FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_NAME).Value = ForwardAgent.Coordonnees(i).NomSite
            FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_PHONE).Value = ForwardAgent.Coordonnees(i).Tel
            FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_FAX).Value = ForwardAgent.Coordonnees(i).Fax
            FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_MAIL).Value = ForwardAgent.Coordonnees(i).Mail
            FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_CITY).Value = ForwardAgent.Coordonnees(i).Ville
            FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_DEFAULT).Value = ForwardAgent.Coordonnees(i).Defaut

            ' A currency ID of 0 means "none" and is stored as -1. A site with IDDevise 0
            ' therefore shows -1, while IDDevise 5 shows 5.
            If ForwardAgent.Coordonnees(i).IDDevise <> 0 Then
               FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_CURRENCY).Value = ForwardAgent.Coordonnees(i).IDDevise
            Else
               FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_CURRENCY).Value = -1
            End If

            ' VAT follows the same rule: 0 becomes -1, and any other ID is stored as it is.
            If ForwardAgent.Coordonnees(i).IDTVA <> 0 Then
               FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_VAT).Value = ForwardAgent.Coordonnees(i).IDTVA
            Else
               FPS_SITE_ADDRESS_Sheet1.Cells(i, Constantes.FPS_COL_FORWARDAGENT_SITE_VAT).Value = -1
            End If

         Next
      Else
         ' With no list, the grid is emptied. EtatsCoordonnees is not resized in this branch, so
         ' it keeps its previous length.
         FPS_SITE_ADDRESS_Sheet1.RowCount = 0
      End If

      ' "%1" is replaced by the number of rows now displayed and "%2" by the service total. With 3
      ' filtered rows out of 10 sites, the counter part reads with 3 and 10. If the count call
      ' failed, %2 becomes 0.
      FPS_SITE_ADDRESS_FILTRE_Sheet1.ColumnHeader.Columns(0).Label = ressource.GetString("Header_Filters") & " " & _
                                                                        ressource.GetString("Various_Counter").Replace("%1", FPS_SITE_ADDRESS_Sheet1.RowCount).Replace("%2", totalCounter)

      ' FinAttente closes the wait state opened by DebutAttente at the top of this method. It is
      ' reached only when the fill above completes without an uncaught exception.
      FinAttente(False)

   End Sub
#End Region

End Class
