Imports System.Text
Imports System.Globalization
Imports DRADEREX_DBTools

<Serializable()> _
Public Class CLignePO

#Region " Déclaration des variables "
    ''' <summary>Identifiant principal de la ligne de POFournisseur</summary>
    Public IDLigne As Integer
    ''' <summary>Identifiant de la line POFournisseur principale lorsque c'est une line de Consolidation</summary>
    Public IDLigneConsol As Integer
    ''' <summary>Rang du parent lorsque la ligne est un composant d'un kit ou un substitut</summary>
    Public RangParent As Integer
    ''' <summary>Identifiant de la ligne de PN</summary>
    Public IDPN As Integer
    ''' <summary>Identifiant de la Condition</summary>
    Public IDCond As Integer
    ''' <summary>Identifiant de l'UOM</summary>
    Public IDUOM As Integer
    ''' <summary>Identifiant de l'UOM de Stock</summary>
    Public IDStockUOM As Integer
    ''' <summary>Identifiant du fournisseur</summary>
    Public IDFournisseur As Integer
    ''' <summary>Identifiant de la ligne de RFQFournisseur</summary>
    Public IDLigneRFQ As Integer
    ''' <summary>Identifiant de la ligne de Requisition</summary>
    Public IDLigneReq As Integer
    ''' <summary>Identifiant de la devise</summary>
    Public IDDevise As Integer
    ''' <summary>Identifiant du tiers de destination</summary>
    Public IDTiersDestination As Integer
    ''' <summary>Identifiant du depot de reception</summary>
    Public IDDepotReception As Integer
    ''' <summary>Identifiant de la ligne de reappro associée</summary>
    Public IDLigneReappro As Integer
    ''' <summary>Identifiant de l'incoterm</summary>
    Public IDIncoterm As Integer
    ''' <summary>Identifiant du rang parent</summary>
    Public RangKitParent As Integer

    ''' <summary>Etat de la selection</summary>
    Public Selection As Boolean
    ''' <summary>Numéro de part</summary>
    Public PN As String
    ''' <summary>Description de la ligne de part</summary>
    Public Description As String
    ''' <summary>Code de la Condition</summary>
    Public Condition As String
    ''' <summary>Code de l'UOM</summary>
    Public UOM As String
    ''' <summary>Quantité requise</summary>
    Public Qte As Decimal
    ''' <summary>Quantité Minimale</summary>
    Public MinQte As Decimal
    ''' <summary>Quantité Maximale de la ligne de RFQFournisseur</summary>
    Public MaxQte As Decimal
    ''' <summary>Prix unitaire</summary>
    Public PrixUnitaire As Decimal
    ''' <summary>Code de la devise</summary>
    Public Devise As String
    ''' <summary>Libellé de l'origine de la ligne de POFournisseur</summary>
    Public Origine As String
    ''' <summary>Rang de la ligne de PN par rapport à la ligne principale</summary>
    Public Rang As Integer
    ''' <summary>Délais de livraison</summary>
    Public Delais As Integer
    ''' <summary>Quantité minimale de commande</summary>
    Public MOQ As Decimal
    ''' <summary>Valeur minimale de commande</summary>
    Public MOV As Decimal
    ''' <summary>Valeur minimale de ligne</summary>
    Public MLV As Decimal
    ''' <summary>Ligne Kit</summary>
    Public Kit As Boolean

    ''' <summary>Liste des commentaires par POFournisseur</summary>
    Public Commentaires() As SCommentaire
    ''' <summary>Liste des caractéristiques par POFournisseur</summary>
    Public Caracteristiques() As SCaracteristique
    ''' <summary>Liste des StockUOM par ligne de PO</summary>
    Public StockUOM() As CUOM
    ''' <summary>Numéro de la requisition</summary>
    Public RequisitionNumber As String
    ''' <summary>Identifiant de la RFQ</summary>
    Public IDRFQ As Integer
    ''' <summary>Numéro de la RFQ</summary>
    Public RFQNumber As String
    ''' <summary>Destination</summary>
    Public Destination As String
    ''' <summary>Tableau des Frais par ligne de PO</summary>
    Public Frais() As CFrais
    ''' <summary>Objet Certif de la ligne </summary>
    Public Certif As CCert
    ''' <summary>Quantité déjà reçue</summary>
    Public QteReceived As Decimal

    ''' <summary>Priorité de la commande fournisseur</summary>
    Public Priorite As Integer
    ''' <summary>Interchange de la ligne de part par rapport à la ligne principale</summary>
    Public TypeInterchange As String


    ''' <summary>Code du dépot de réception des articles</summary>
    Public m_DepotForReception As String

    ''' <summary>Quantité à recevoir sur la ligne de PO</summary>
    Public m_QteARecevoir As Integer
#End Region

    <NonSerializedAttribute()> Private dbAccess As New CDBAccess
    Private StringBuilder As StringBuilder
    Private Tool As New CTools
    Private Converter As New CConvert

#Region " Propriétés "

    <Serializable()> Public Structure SCaracteristique
        ''' <summary>Instance de la caractéristique</summary>
        Public Caracteristique As CCharacteristic
        ''' <summary>Valeur de la caractéristique</summary>
        Public Valeur As String
    End Structure
    <Serializable()> Public Structure SCommentaire
        ''' <summary>Identifiant principal du commentaire</summary>
        Public IDCommentaire As Integer
        ''' <summary>Rang du commentaire</summary>
        Public Rang As Integer
        ''' <summary>Valeur du commentaire</summary>
        Public Valeur As String
    End Structure

#End Region

#Region " Fonctions "

    '*****************************************************************
    'Nom: getListe
    'But: Récupère la liste des lignes de POFournisseur correspondant aux
    '     critères de sélections passés en paramètres
    'Entrées:   IDPO : identifiant de DAppro
    '           Spread : filtres de selection
    '           IDUser : Identifiant de L'utilisateur
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Public Function getListe(ByVal IDPO As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Tool.setAccesBD(dbAccess)
        getListe = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser _
                , "VLGNCMDFOUR.IDLGNCMDFOUR, VLGNCMDFOUR.IDCMDFOUR, VLGNCMDFOUR.IDREF" _
                & ", VLGNCMDFOUR.IDREFPARENT, VLGNCMDFOUR.IDKITPARENT" _
                & ", VLGNCMDFOUR.IDCOND, VLGNCMDFOUR.IDUOM, VLGNCMDFOUR.IDLGNDEVISFOUR" _
                & ", VLGNCMDFOUR.IDLGNCMDCLIENT, VLGNCMDFOUR.IDTIERSDEST" _
                & ", VLGNCMDFOUR.IDDEPOTRECE" _
                & ", CMDCLIENT.NUMDOC AS REQNUMDOC" _
                & ", VLGNCMDFOUR.IDDEVISE, DEVISE.LIBELLE AS DEVISE" _
                & ", VLGNCMDFOUR.SELECTION, VLGNCMDFOUR.RANG, VLGNCMDFOUR.KIT" _
                & ", DEVISFOUR.IDDEVISFOUR" _
                & ", VLGNCMDFOUR.IDLGNCMDFOUREAPPRO, VLGNCMDFOUR.IDLGNCMDFOURCONSOL " _
                , "FROM VLGNCMDFOUR " _
                & "INNER JOIN REF ON VLGNCMDFOUR.IDREF = REF.IDREF " _
                & "LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION  = REF.IDDESCRIPTION " _
                & "LEFT JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = VLGNCMDFOUR.IDCMDFOUR " _
                & "LEFT JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDFOUR " _
                & "LEFT JOIN TIERS AS TIERS2 ON TIERS2.IDTIERS = VLGNCMDFOUR.IDTIERSDEST " _
                & "LEFT JOIN LGNDEVISFOUR ON LGNDEVISFOUR.IDLGNDEVISFOUR = VLGNCMDFOUR.IDLGNDEVISFOUR " _
                & "LEFT JOIN DEVISFOUR ON (DEVISFOUR.IDDEVISFOURPRINCIPAL =  LGNDEVISFOUR.IDDEVISFOUR " _
                                       & "AND DEVISFOUR.IDFOUR = LGNDEVISFOUR.IDFOUR) " _
                & "LEFT JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = VLGNCMDFOUR.IDLGNCMDCLIENT " _
                & "LEFT JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT " _
                & "LEFT JOIN UOM ON UOM.IDUOM = VLGNCMDFOUR.IDUOM " _
                & "LEFT JOIN COND ON COND.IDCOND = VLGNCMDFOUR.IDCOND " _
                & "LEFT JOIN DEVISE ON DEVISE.IDDEVISE = VLGNCMDFOUR.IDDEVISE " _
                & "LEFT JOIN VLGNCMDFOUR AS VLGNCMDFOUR2 ON VLGNCMDFOUR.IDREFPARENT = VLGNCMDFOUR2.RANG AND VLGNCMDFOUR.IDCMDFOUR = VLGNCMDFOUR2.IDCMDFOUR " _
                & "LEFT JOIN INTERCHANGE ON VLGNCMDFOUR.IDREF = INTERCHANGE.IDREF2 AND INTERCHANGE.IDREF1 = VLGNCMDFOUR2.IDREF " _
                & "LEFT JOIN RELATIONTYPEINTERCHANGE ON RELATIONTYPEINTERCHANGE.IDRELATION = INTERCHANGE.IDRELATION " _
                , , "WHERE VLGNCMDFOUR.IDCMDFOUR = " & IDPO & " ORDER BY VLGNCMDFOUR.RANG ASC", True, True))


    End Function

    '*****************************************************************
    'Nom: getCommentaires
    'But: Récupération des commentaires de la ligne de POFournisseur
    'Entrées:
    'Sorties:
    'Remarques:
    '*****************************************************************
    Public Sub getCommentaires()
        Dim ds As DataSet = dbAccess.executeRequeteSelect("SELECT COMLGNCMDFOUR.IDCOMLGNCMDFOUR" _
                & ", COMLGNCMDFOUR.RANG, COMLGNCMDFOUR.VALEUR " _
                & "FROM COMLGNCMDFOUR " _
                & "WHERE COMLGNCMDFOUR.IDLGNCMDFOUR= " & Me.IDLigne _
                & " ORDER BY COMLGNCMDFOUR.RANG ASC")

        If ds.Tables(0).Rows.Count = 0 Then Exit Sub
        ReDim Me.Commentaires(ds.Tables(0).Rows.Count - 1)

        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Me.Commentaires(i).IDCommentaire = ds.Tables(0).Rows(i)("IDCOMLGNCMDFOUR")
            Me.Commentaires(i).Rang = ds.Tables(0).Rows(i)("RANG")
            Me.Commentaires(i).Valeur = ds.Tables(0).Rows(i)("VALEUR")
        Next
        ds = Nothing
    End Sub

    '*****************************************************************
    'Nom: getCaracteristiques
    'But: Récupération de la liste des caractéristiques associées à la
    '     ligne de PO
    'Entrées: GetValue: Information montrant si il faut récupérer les valeurs
    '         définis dans les caractéristiques de la ligne de PO/
    'Sorties:
    'Remarques: Si on ne veut pas récupérer les valeurs par défaut des 
    '           caractéristiques, il faut passer false à la variable GetValue
    '*****************************************************************
    Public Sub getCaracteristiques(ByVal GetValue As Boolean)
        Dim ds As DataSet
        Dim oCaract As New CCharacteristic
        oCaract.setAccesBD(Me.dbAccess)
        ds = oCaract.getListe(Me.IDPN)

        If ds.Tables(0).Rows.Count > 0 Then
            ReDim Me.Caracteristiques(ds.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Me.Caracteristiques(i).Caracteristique = New CCharacteristic
                Me.Caracteristiques(i).Caracteristique.setAccesBD(Me.dbAccess)
                Me.Caracteristiques(i).Caracteristique.IDCaracteristique = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDCARACT"), 0)
                Me.Caracteristiques(i).Valeur = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("VALEURDEF"))
                Me.Caracteristiques(i).Caracteristique.GetInfos()

                If GetValue Then

                    Me.Caracteristiques(i).Valeur = Converter.ConvertDBNull( _
                        dbAccess.executeRequeteSelectUnique("SELECT VALEUR FROM CARACTLGNCMDFOUR WHERE IDCARACT = " & _
                        Me.Caracteristiques(i).Caracteristique.IDCaracteristique & _
                        " AND IDLGNCMDFOUR = " & Me.IDLigne))
                    If Me.Caracteristiques(i).Caracteristique.Liste AndAlso Me.Caracteristiques(i).Valeur = "" Then Me.Caracteristiques(i).Valeur = Nothing

                End If
            Next
        End If
    End Sub

    '*****************************************************************
    'Nom: getFrais
    'But: Récupérer les frais associés à la ligne
    'Entrées:
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Public Sub getFrais()
        Dim ds As DataSet
        Dim fraisLignes As New CFrais
        fraisLignes.setAccesBD(Me.dbAccess)
        ds = fraisLignes.getListe(CFrais.ETypeDeFrais.CommandeFournisseur, Me.IDLigne)


        If ds.Tables(0).Rows.Count > 0 Then
            ReDim Me.Frais(ds.Tables(0).Rows.Count - 1)

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                Me.Frais(i) = New CFrais
                Me.Frais(i).setAccesBD(Me.dbAccess)
                Me.Frais(i).IDFraisLigne = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDFRAISLGN"), 0)
                Me.Frais(i).IDFrais = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDFRAIS"), 0)
                Me.Frais(i).Frais = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("LIBELLE"), "")
                Me.Frais(i).Valeur = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("VALEUR"), 0)
                Me.Frais(i).IDDevise = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDDEVISE"), 0)

            Next

        End If


    End Sub

    '*****************************************************************
    'Nom: getCertifications
    'But: Recuperer les certifications associées à la ligne
    'Entrées:
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Public Sub getCertifications()
        Dim certifLigne As New CCertif_lgncmdfour(Me.dbAccess)
        Me.Certif = certifLigne.load(Me.IDLigne)
    End Sub

    '*****************************************************************
    'Nom: save
    'But: Enregistre la nouvelle ligne de POFournisseur dans la base de données
    'Entrées:
    'Sorties:   
    'Remarques: 
    '*****************************************************************
    Public Sub save(ByVal IDPO As Integer, ByVal IDUser As Integer)
        Dim qteReq As Decimal
        Tool.setAccesBD(Me.dbAccess)
        Me.IDLigne = Tool.getFirstID("LGNCMDFOUR", "IDLGNCMDFOUR")

        If Me.IDLigneReappro < 0 Then
            Me.IDLigneReappro = dbAccess.executeRequeteSelectUnique("SELECT IDLGNCMDFOUR FROM LGNCMDFOUR " _
                & "WHERE IDCMDFOUR = " & IDPO _
                & " AND IDREF = " & IDPN _
                & " AND IDCOND = " & IDCond _
                & " AND IDUOM = " & IDUOM _
                & " AND RANG = " & (-1 * Me.IDLigneReappro))
        End If

        If Me.IDLigneReq <> Nothing Then
            qteReq = dbAccess.executeRequeteSelectUnique("SELECT QTE FROM LGNCMDCLIENT " & _
                                                      "WHERE IDLGNCMDCLIENT = " & Me.IDLigneReq)
            If qteReq = 0 AndAlso Me.Qte <> qteReq Then Me.Qte = qteReq
        End If

        StringBuilder = New StringBuilder
        StringBuilder.Append("INSERT INTO LGNCMDFOUR(" _
            & "IDLGNCMDFOUR, IDLGNCMDFOURCONSOL, SELECTION, IDREF, IDREFPARENT, IDCMDFOUR, IDCOND" _
            & ", IDLGNDEVISFOUR, IDLGNCMDCLIENT, IDDEVISE, IDINCOTERM, QTE, BORNEMIN, BORNEMAX" _
            & ", PRIXUNIT, RANG, DELAIS, IDUOM, MOQ, MOV, MLV" _
            & ", KIT, IDKITPARENT, PRIORITE, IDDEPOTRECE, IDTIERSDEST, IDUOMSTOCK, IDLGNCMDFOUREAPPRO" _
            & ", [USER], DATE) VALUES(") _
            .Append(Me.IDLigne).Append(", ") _
            .Append(Me.IDLigneConsol).Append(", ") _
            .Append(Convert.ToSingle(Selection)).Append(", ") _
            .Append(Me.IDPN).Append(", ") _
            .Append(Me.RangParent).Append(", ") _
            .Append(IDPO).Append(", ") _
            .Append(Me.IDCond).Append(", ") _
            .Append(IDLigneRFQ).Append(", ") _
            .Append(CConvert.ValueToDbString(Me.IDLigneReq)).Append(", ") _
            .Append(Me.IDDevise).Append(", ") _
            .Append(Me.IDIncoterm).Append(", ") _
            .Append(Me.Qte.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append(Me.MinQte.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append(Me.MaxQte.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append(Me.PrixUnitaire.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append(Me.Rang).Append(", ") _
            .Append(Me.Delais).Append(", ") _
            .Append(Me.IDUOM).Append(", ") _
            .Append(Me.MOQ.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append(Me.MOV.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append(Me.MLV.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append(Convert.ToSingle(Kit)).Append(", ") _
            .Append(Me.RangKitParent).Append(", ") _
            .Append(Me.Priorite).Append(", ") _
            .Append(Me.IDDepotReception).Append(", ") _
            .Append(Me.IDTiersDestination).Append(", ") _
            .Append(Me.IDStockUOM).Append(", ") _
            .Append(IIf(CConvert.ValueToDbString(IDLigneReq) <> "NULL", _
                "0", Me.IDLigneReappro)).Append(", ") _
            .Append(IDUser).Append(", """).Append(Date.Now).Append("""")
        StringBuilder.Append(")")

        dbAccess.executeRequeteAction(StringBuilder.ToString)
        ' Enregistrement des commentaires
        Me.EnregistreCommentaires(IDUser)
        ' Enregistrement des caractéristiques
        Me.EnregistreCaracteristiques(IDUser)
        Me.EnregistreFrais(IDUser)
        Me.EnregistreCertifications(IDUser)

    End Sub

    '*****************************************************************
    'Nom: modify
    'But: Enregistrement des modification de la ligne de POFournisseur dans
    '     la base de données
    'Entrées:   IDUser: identifiant de l'utilsateur
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Public Sub modify(ByVal IDUser As Integer)
        Dim ds As DataSet = dbAccess.executeRequeteSelect("select QTERECEIVED from VLGNCMDFOUR where idlgncmdfour=" & Me.IDLigne)

        Try
            Me.Qte = Math.Max(Me.Qte, ds.Tables(0).Rows(0).Item(0))
        Catch ex As Exception
            Throw ex
        End Try


        StringBuilder = New StringBuilder
        StringBuilder.Append("UPDATE LGNCMDFOUR SET SELECTION = ") _
            .Append(Convert.ToSingle(Selection)).Append(", ") _
            .Append("IDCOND = ").Append(Me.IDCond).Append(", ") _
            .Append("IDDEVISE = ").Append(Me.IDDevise).Append(", ") _
            .Append("IDINCOTERM = ").Append(Me.IDIncoterm).Append(", ") _
            .Append("QTE = ").Append(Me.Qte.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append("BORNEMIN = ").Append(Me.MinQte.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append("BORNEMAX = ").Append(Me.MaxQte.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append("PRIXUNIT = ").Append(Me.PrixUnitaire.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append("RANG = ").Append(Me.Rang).Append(", ") _
            .Append("DELAIS = ").Append(Me.Delais).Append(", ") _
            .Append("IDUOM = ").Append(Me.IDUOM).Append(", ") _
            .Append("MOQ = ").Append(Me.MOQ.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append("MOV = ").Append(Me.MOV.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append("MLV = ").Append(Me.MLV.ToString(CultureInfo.InvariantCulture)).Append(", ") _
            .Append("KIT = ").Append(Convert.ToSingle(Kit)).Append(", ") _
            .Append("IDKITPARENT = ").Append(Me.RangKitParent).Append(", ") _
            .Append("IDREFPARENT = ").Append(Me.RangParent).Append(", ") _
            .Append("PRIORITE = ").Append(Me.Priorite).Append(", ") _
            .Append("IDDEPOTRECE = ").Append(Me.IDDepotReception).Append(", ") _
            .Append("IDTIERSDEST = ").Append(Me.IDTiersDestination).Append(", ") _
            .Append("IDLGNCMDCLIENT = ").Append(CConvert.ValueToDbString(Me.IDLigneReq)).Append(", ") _
            .Append("IDUOMSTOCK = ").Append(Me.IDStockUOM).Append(", ") _
            .Append(IIf(CConvert.ValueToDbString(Me.IDLigneReq) <> "NULL", _
                "IDLGNCMDFOUREAPPRO = 0, ", "IDLGNCMDFOUREAPPRO = " & IDLigneReappro & ", ")) _
            .Append("[USER] = ").Append(IDUser).Append(", ") _
            .Append("DATE = """).Append(Date.Now).Append(""" ") _
            .Append("WHERE LGNCMDFOUR.IDLGNCMDFOUR = ").Append(Me.IDLigne)

        dbAccess.executeRequeteAction(StringBuilder.ToString)
        Me.EnregistreCommentaires(IDUser)
        Me.EnregistreCaracteristiques(IDUser)
        Me.EnregistreFrais(IDUser)
        Me.EnregistreCertifications(IDUser)

    End Sub

    '*****************************************************************
    'Nom: del()
    'But: Suppression de la ligne de POFournisseur 
    'Entrées:
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Public Sub del()
        Dim IDDevis As Integer = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique( _
                                                            "SELECT DEVISFOUR.IDDEVISFOUR" & _
                                                            " FROM LGNCMDFOUR" & _
                                                            " INNER JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR" & _
                                                            " INNER JOIN LGNDEVISFOUR ON LGNCMDFOUR.IDLGNDEVISFOUR = LGNDEVISFOUR.IDLGNDEVISFOUR" & _
                                                            " INNER JOIN DEVISFOURPRINCIPAL ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL" & _
                                                            " INNER JOIN DEVISFOUR ON DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL = DEVISFOUR.IDDEVISFOURPRINCIPAL" & _
                                                            " AND DEVISFOUR.IDFOUR = CMDFOUR.IDFOUR" & _
                                                            " WHERE LGNCMDFOUR.IDLGNCMDFOUR = " & Me.IDLigne), 0)


        If IDDevis <> Nothing Then
            Dim nbLigneDevisSelect As Integer = dbAccess.executeRequeteSelectUnique("SELECT COUNT(LGNDEVISFOUR.IDLGNDEVISFOUR)" & _
                                                                                    " FROM DEVISFOUR" & _
                                                                                    " INNER JOIN DEVISFOURPRINCIPAL ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL" & _
                                                                                    " LEFT JOIN LGNDEVISFOUR ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL" & _
                                                                                    " WHERE DEVISFOUR.IDDEVISFOUR = " & IDDevis & _
                                                                                    " AND DEVISFOUR.IDFOUR = LGNDEVISFOUR.IDFOUR" & _
                                                                                    " AND LGNDEVISFOUR.SELECTION = 1")

            Dim NbLigneDEvisCompleted As Integer = dbAccess.executeRequeteSelectUnique("SELECT COUNT(LGNDEVISFOUR.IDLGNDEVISFOUR)" & _
                                                        " FROM DEVISFOUR" & _
                                                        " INNER JOIN DEVISFOURPRINCIPAL ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL" & _
                                                        " LEFT JOIN LGNDEVISFOUR ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL" & _
                                                        " WHERE DEVISFOUR.IDDEVISFOUR = " & IDDevis & _
                                                        " AND DEVISFOUR.IDFOUR = LGNDEVISFOUR.IDFOUR" & _
                                                        " AND LGNDEVISFOUR.SELECTION = 1" & _
                                                        " AND LGNDEVISFOUR.QTE <> 0" & _
                                                        " AND LGNDEVISFOUR.IDUOM <> 0" & _
                                                        " AND LGNDEVISFOUR.IDCOND <> 0" & _
                                                        " AND LGNDEVISFOUR.PRIXUNIT <> 0" & _
                                                        " AND LGNDEVISFOUR.IDDEVISE <> 0")


            If nbLigneDevisSelect > 0 AndAlso NbLigneDEvisCompleted = nbLigneDevisSelect Then
                'Toutes les lignes sont choisies et complètes
                dbAccess.executeRequeteAction("UPDATE DEVISFOUR" & _
                                              " SET IDSTATUT = " & EStatutBR.Reçue & _
                                              " WHERE IDDEVISFOUR = " & IDDevis)
            ElseIf NbLigneDEvisCompleted > 0 Then
                'certaines devis sont choisies et complètes donc BR incomplète
                dbAccess.executeRequeteAction("UPDATE DEVISFOUR" & _
                                              " SET IDSTATUT = " & EStatutBR.Incomplete & _
                                              " WHERE IDDEVISFOUR = " & IDDevis)

            ElseIf NbLigneDEvisCompleted = 0 Then
                'Plus aucune ligne total ou partiellement choisie
                dbAccess.executeRequeteAction("UPDATE DEVISFOUR" & _
                                              " SET IDSTATUT = " & EStatutBR.NonRemplie & _
                                              " WHERE IDDEVISFOUR = " & IDDevis)
            End If
        End If

        dbAccess.executeRequeteAction("UPDATE LGNDEVISFOUR SET IDLGNCMDFOUR = NULL " & _
            "WHERE IDLGNCMDFOUR = " & Me.IDLigne)

        If Me.IDTiersDestination = Nothing Then
            dbAccess.executeRequeteAction( _
                "UPDATE LGNCMDFOUR SET IDLGNCMDFOUREAPPRO = 0 WHERE " & _
                "IDLGNCMDFOUR IN(SELECT IDLGNCMDFOUR FROM LGNCMDFOUR" _
                & " WHERE IDLGNCMDFOUREAPPRO = " & Me.IDLigne & ")")
        End If

        dbAccess.executeRequeteAction("DELETE FROM LGNCMDFOUR WHERE " & _
            "IDLGNCMDFOUR = " & Me.IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM COMLGNCMDFOUR WHERE " & _
            "IDLGNCMDFOUR = " & Me.IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNCMDFOUR WHERE " & _
            "IDLGNCMDFOUR = " & Me.IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNCMDFOUR WHERE " & _
            "IDLGNCMDFOUR = " & Me.IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM CERTIF_LGNCMDFOUR WHERE " & _
            "IDdocparent = " & Me.IDLigne)

    End Sub

    '*****************************************************************
    'Nom: getStockUOM
    'But: Récupération des valeurs de StockUOM par ligne de PO
    'Entrées:
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Public Sub getStockUOM()
        Dim oUOM As New CUOM
        Dim ds As DataSet
        oUOM.setAccesBD(dbAccess)
        ds = oUOM.getListe(Me.IDPN)
        If ds.Tables(0).Rows.Count > 0 Then
            ReDim Me.StockUOM(ds.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                Me.StockUOM(i) = New CUOM
                Me.StockUOM(i).IDUOM = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDUOM"), 0)
                Me.StockUOM(i).Divisible = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("DIVISIBLE"), False)
                Me.StockUOM(i).UOM = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("LIBELLE"), "")
                Me.StockUOM(i).Valeur = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("VALEUR"), 0)
            Next
        End If
    End Sub

    '*****************************************************************
    'Nom: EnregistreCommentaires
    'But: Enregistrement des commentaires de la ligne de POFournisseur dans
    '     la base de données
    'Entrées:   IDUser: Identifiant de l'utilisateur
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Private Sub EnregistreCommentaires(ByVal IDUser As Integer)
        If Not Me.Commentaires Is Nothing Then
            For i As Integer = 0 To Me.Commentaires.GetUpperBound(0)
                If Me.Commentaires(i).Rang = Nothing Then
                    'Commentaire effacé
                    dbAccess.executeRequeteAction("DELETE FROM COMLGNCMDFOUR WHERE " & _
                        "IDCOMLGNCMDFOUR = " & Me.Commentaires(i).IDCommentaire)
                ElseIf Me.Commentaires(i).IDCommentaire <> Nothing Then
                    'Commentaire existant modifié
                    StringBuilder = New StringBuilder
                    StringBuilder.Append("UPDATE COMLGNCMDFOUR SET ") _
                        .Append("RANG = ").Append(Me.Commentaires(i).Rang).Append(", ") _
                        .Append("VALEUR = """).Append(Replace(Me.Commentaires(i).Valeur, """", """""")).Append(""", ") _
                        .Append("[USER] = ").Append(IDUser).Append(", ") _
                        .Append("DATE = """).Append(Date.Now).Append("""" & " ") _
                        .Append("WHERE COMLGNCMDFOUR.IDCOMLGNCMDFOUR = ") _
                        .Append(Me.Commentaires(i).IDCommentaire)
                    dbAccess.executeRequeteAction(StringBuilder.ToString)
                Else
                    'Nouveau commentaire
                    Tool.setAccesBD(dbAccess)
                    Me.Commentaires(i).IDCommentaire = Tool.getFirstID("COMLGNCMDFOUR", "IDCOMLGNCMDFOUR")
                    StringBuilder = New StringBuilder
                    StringBuilder.Append("INSERT INTO COMLGNCMDFOUR(" _
                        & "IDCOMLGNCMDFOUR, IDLGNCMDFOUR, RANG, VALEUR" _
                        & ", [USER], DATE) VALUES(") _
                        .Append(Me.Commentaires(i).IDCommentaire).Append(", ") _
                        .Append(Me.IDLigne).Append(", ") _
                        .Append(Me.Commentaires(i).Rang).Append(", """) _
                        .Append(Replace(Me.Commentaires(i).Valeur, """", """""")).Append(""", ") _
                        .Append(IDUser).Append(", """).Append(Date.Now).Append("""")
                    StringBuilder.Append(")")
                    dbAccess.executeRequeteAction(StringBuilder.ToString)
                End If

            Next
        End If
    End Sub

    '*****************************************************************
    'Nom: EnregistreCaracteristiques
    'But: Enregistrement des modifications des caractéristiques associées
    '     à la ligne de POFournisseur dans la base de données
    'Entrées:   IDUser: identifiant de l'utilsateur
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Protected Sub EnregistreCaracteristiques(ByVal IDUser As Integer)

        ' Effacement des propriétés de la ligne
        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNCMDFOUR WHERE " & _
            "IDLGNCMDFOUR = " & Me.IDLigne)

        ' Enregistrement des nouvelles propriétés
        If Not Me.Caracteristiques Is Nothing Then
            For i As Integer = 0 To Me.Caracteristiques.GetUpperBound(0)
                dbAccess.executeRequeteAction("INSERT INTO CARACTLGNCMDFOUR(" _
                    & "IDCARACT, IDLGNCMDFOUR, VALEUR" _
                    & ", [USER], DATE) VALUES(" _
                    & Me.Caracteristiques(i).Caracteristique.IDCaracteristique _
                    & ", " & Me.IDLigne _
                    & ", """ & Replace(Me.Caracteristiques(i).Valeur, """", """""") & """" _
                    & ", " & IDUser _
                    & ", """ & Date.Now.ToString & """)")
            Next
        End If

    End Sub

    '*****************************************************************
    'Nom: EnregistreFrais
    'But: Enregistrement des modifications des frais associés
    '     la ligne de PO
    'Entrées:   IDUser: identifiant de l'utilsateur
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Protected Sub EnregistreFrais(ByVal IDUser As Integer)

        ' Effacement des propriétés de la ligne
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNCMDFOUR WHERE " & _
            "IDLGNCMDFOUR = " & Me.IDLigne)


        ' Enregistrement des nouvelles propriétés
        If Not Me.Frais Is Nothing Then
            For i As Integer = 0 To Me.Frais.GetUpperBound(0)
                Tool.setAccesBD(dbAccess)
                Me.Frais(i).IDFraisLigne = Tool.getFirstID("FRAISLGNCMDFOUR", "IDFRAISLGNCMDFOUR")
                dbAccess.executeRequeteAction("INSERT INTO FRAISLGNCMDFOUR(" _
                    & "IDFRAISLGNCMDFOUR, IDFRAIS, IDLGNCMDFOUR" _
                    & ", VALEUR, IDDEVISE, [USER], DATE) VALUES(" _
                    & Me.Frais(i).IDFraisLigne _
                    & ", " & Me.Frais(i).IDFrais _
                    & ", " & Me.IDLigne _
                    & ", " & Me.Frais(i).Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) _
                    & ", " & Me.Frais(i).IDDevise _
                    & ", " & IDUser _
                    & ", """ & Date.Now.ToString & """)")
            Next
        End If

    End Sub

    '*****************************************************************
    'Nom: EnregistreCertifications
    'But: Enregistrement de la certification de la ligne de PO si elle existe
    'Entrées:   IDUser: identifiant de l'utilsateur
    'Sorties:
    'Remarques: 
    '*****************************************************************
    Protected Sub EnregistreCertifications(ByVal IDUser As Integer)
        If Me.Certif Is Nothing Then
        Else
            ' sinon on en met une à jour ou on en rajoute une
            Dim Certif_lgncmdfour As New CCertif_lgncmdfour(Me.dbAccess)
            Certif_lgncmdfour.save(Me.IDLigne, Me.Certif, IDUser)
        End If
    End Sub

#End Region

    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub


End Class
