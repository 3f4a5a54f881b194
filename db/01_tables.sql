-- SPM database schema, version 2.6.1.3: tables.
-- Columns are those the code reads and writes (INSERT/UPDATE lists, WHERE clauses, typed DataSets, reads),
-- with the tables and columns that the 010_SPMDBUpdater scripts create or alter, in their final shape.
-- Keys: plain int ids (the code takes MAX(id)+1); identity(1,1) where the code reads @@identity/SCOPE_IDENTITY.

CREATE TABLE [dbo].[AUTRESPEC] (
	[IDAUTRESPEC] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[BANETTE] (
	[IDBANETTE] int not null primary key,
	[LIBELLE] varchar(1000),
	[IDSOUSTYPEDOC] int,
	[DESCRIPTION] varchar(1000),
	[IDDEPARTEMENT] int,
	[IDSITE] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[BLOCK] (
	[IDBLOCK] int not null primary key,
	[ACTIVETAB] int,
	[HEIGHT] int,
	[IDUTILISATEUR] int,
	[POSX] int,
	[POSY] int,
	[TEXT1] varchar(1000),
	[TEXT2] varchar(1000),
	[TEXT3] varchar(1000),
	[VISIBLE] bit,
	[WIDTH] int
)
GO

CREATE TABLE [dbo].[CACHEDATE] (
	[IDCACHE] int not null primary key,
	[NAME] varchar(100),
	[DATEOFLASTMODIFY] datetime
)
GO

CREATE TABLE [dbo].[CARACT] (
	[IDCARACT] int not null primary key,
	[LIBELLE] varchar(1000),
	[LISTE] bit,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CARACTKIT] (
	[VALEUR] varchar(1000),
	[IDCARACT] int,
	[IDKIT] int,
	[IDREF] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CARACTLGNCMDCLIENT] (
	[IDLGNCMDCLIENT] int,
	[VALEUR] varchar(1000),
	[IDCARACT] int,
	[DATE] datetime,
	[IDCMDCLIENT] int,
	[USER] int
)
GO

CREATE TABLE [dbo].[CARACTLGNCMDFOUR] (
	[IDLGNCMDFOUR] int,
	[VALEUR] varchar(1000),
	[IDCARACT] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CARACTLGNDEVISCLIENT] (
	[IDLGNDEVISCLIENT] int,
	[VALEUR] varchar(1000),
	[IDCARACT] int,
	[DATE] datetime,
	[IDDEVISCLIENT] int,
	[USER] int
)
GO

CREATE TABLE [dbo].[CARACTLGNDEVISFOUR] (
	[IDLGNDEVISFOUR] int,
	[VALEUR] varchar(1000),
	[IDCARACT] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CARACTLGNE] (
	[IDLGNE] int,
	[IDCARACT] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CARACTREF] (
	[IDREF] int,
	[IDCARACT] int,
	[VALEURDEF] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CATALOGUE] (
	[IDCAT] int not null primary key,
	[IDTIERS] int,
	[IDREF] int,
	[MOQ] decimal(18,4),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[CATALOGUEREPARATION] (
	[IDCAT] int,
	[IDTIERS] int,
	[IDREF] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CATCOULEUR] (
	[IDCAT] int,
	[NOM] varchar(1000)
)
GO

CREATE TABLE [dbo].[CATEGORIE] (
	[IDCATEGORIE] int not null primary key,
	[IDTYPETIERS] int,
	[LIBELLE] varchar(1000),
	[REPAIR] bit,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CATTIERS] (
	[IDCATEGORIE] int,
	[IDTIERS] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CERTIFFOURCAT] (
	[IDCERTIFFOURCAT] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CERTIFFOURCODE] (
	[IDCERTIFFOURCODE] int not null primary key,
	[IDCERTIFFOURCAT] int,
	[LIBELLE] varchar(1000),
	[PREVENTION] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CERTIFICATION] (
	[IDCERTIFICATION] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CERTIF_LGNCMDCLIENT] (
	[ID] int not null identity(1,1) primary key,
	[IDDOCPARENT] int references lgncmdclient(idlgncmdclient) on delete cascade,
	[IDCERTIF] int references certification(idcertification),
	[IDTIERS_FOUR] int references tiers(idtiers),
	[IDTRACE] int references trace(idtrace),
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[CERTIF_LGNCMDFOUR] (
	[ID] int not null identity(1,1) primary key,
	[IDDOCPARENT] int,
	[IDCERTIF] int,
	[IDTIERS_FOUR] int,
	[IDTRACE] int,
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[CERTIF_LGNDEVISCLIENT] (
	[ID] int not null identity(1,1) primary key,
	[IDDOCPARENT] int references lgndevisclient(idlgndevisclient) on delete cascade,
	[IDCERTIF] int references certification(idcertification),
	[IDTIERS_FOUR] int references tiers(idtiers),
	[IDTRACE] int references trace(idtrace),
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[CERTIF_LGNDEVISFOUR] (
	[ID] int not null identity(1,1) primary key,
	[IDDOCPARENT] int references lgndevisfour(idlgndevisfour) on delete cascade,
	[IDCERTIF] int references certification(idcertification),
	[IDTIERS_FOUR] int references tiers(idtiers),
	[IDTRACE] int references trace(idtrace),
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[CERTIF_LGNE] (
	[ID] int not null primary key,
	[IDDOCPARENT] int,
	[IDCERTIF] int,
	[IDTIERS_FOUR] int,
	[IDTRACE] int,
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[CERTIF_PRIXCAT] (
	[ID] int not null identity(1,1) primary key,
	[IDDOCPARENT] int,
	[IDCERTIF] int,
	[IDTIERS_FOUR] int,
	[IDTRACE] int,
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[CHAPITREATA] (
	[IDCHAPITREATA] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CMDCLIENT] (
	[IDCMDCLIENT] int not null primary key,
	[IDCLIENT] int,
	[NUMDOC] varchar(1000),
	[DATECMD] datetime,
	[IDSTATUT] int,
	[IDSITE] int,
	[IDCRITICITE] int,
	[DATERECEPTIONCMD] datetime,
	[REFCLIENT] varchar(1000),
	[IDTYPE] int,
	[IDDEVISE] int,
	[IDBANETTE] int,
	[IDTYPEREQ] int,
	[IDTVA] int,
	[OPERATEUR] varchar(1000),
	[DATE] datetime,
	[IDDELAISPAIEMENT] int,
	[IDKIT_WORKORDER] int,
	[IDMODEPAIEMENT] int,
	[IDOPSTATUT] int,
	[USER] int,
	[PARTIEL] bit,
	[COMMENTAIRE] varchar(1000),
	[COMPARTIEL] varchar(1000),
	[IDNUMDOC] int,
	[MAILOPERATEUR] varchar(1000)
)
GO

CREATE TABLE [dbo].[CMDCLIENT_CONSIGNEEXP] (
	[ID] int not null primary key identity(1,1),
	[IDCMDCLIENT] int references cmdclient(idcmdclient) on delete cascade,
	[IDCONSIGNEEXP] int references consigneexp(id),
	[IDJOURS] int references jours(id),
	[IDCMDCLIENTPARENT] int references cmdclient(idcmdclient),
	[USER] int,
	[DATE] datetime,
	[COMMENT] varchar(2000)
)
GO

CREATE TABLE [dbo].[CMDFOUR] (
	[IDCMDFOUR] int not null primary key,
	[IDFOUR] int,
	[IDSTATUT] int,
	[NUMDOC] varchar(1000),
	[IDSITE] int,
	[IDCRITICITE] int,
	[DATECLOT] datetime,
	[DATECMD] datetime,
	[DROPSHIPMENT] bit,
	[ACCUSERECE] bit,
	[REFFOUR] varchar(1000),
	[IDTYPE] int,
	[DATEACCRECE] datetime,
	[IDDEVISE] int,
	[IDTVA] int,
	[DATELIMITE] datetime,
	[IDDELAISPAIEMENT] int,
	[IDMODEPAIEMENT] int,
	[IDOPSTATUT] int,
	[OPERATEUR] varchar(1000),
	[COMMENTAIRE] varchar(1000),
	[DATE] datetime,
	[IDNUMDOC] int,
	[MAILOPERATEUR] varchar(1000),
	[USER] int,
	[DATEECH] datetime
)
GO

CREATE TABLE [dbo].[CMDINFACTURE] (
	[IDFACTURE] int,
	[IDCMD] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[COLIS] (
	[IDCOLIS] int not null primary key,
	[HAUTEUR] decimal(18,4),
	[IDUNITEDIM] int,
	[IDUNITEPOIDS] int,
	[LARGEUR] decimal(18,4),
	[LONGUEUR] decimal(18,4),
	[POIDS] decimal(18,4),
	[PRIXTRANSPORT] decimal(18,4),
	[COMMENTAIRE] varchar(1000),
	[DATE] datetime,
	[IDDEVISE] int,
	[NUMERO] varchar(1000),
	[USER] int
)
GO

CREATE TABLE [dbo].[COLISEXP] (
	[IDCOLIS] int,
	[IDEXP] int
)
GO

CREATE TABLE [dbo].[COLISRECE] (
	[IDCOLIS] int,
	[IDRECE] int
)
GO

CREATE TABLE [dbo].[COMLGNCMDCLIENT] (
	[IDCOMLGNCMDCLIENT] int not null primary key,
	[IDLGNCMDCLIENT] int,
	[RANG] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int,
	[IDCMDCLIENT] int
)
GO

CREATE TABLE [dbo].[COMLGNCMDFOUR] (
	[IDCOMLGNCMDFOUR] int not null primary key,
	[RANG] int,
	[IDLGNCMDFOUR] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[COMLGNDEVISCLIENT] (
	[IDCOMLGNDEVISCLIENT] int not null primary key,
	[IDLGNDEVISCLIENT] int,
	[RANG] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int,
	[IDDEVISCLIENT] int
)
GO

CREATE TABLE [dbo].[COMLGNDEVISFOUR] (
	[IDCOMLGNDEVISFOUR] int not null primary key,
	[IDLGNDEVISFOUR] int,
	[RANG] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int,
	[IDDEVISFOUR] int
)
GO

CREATE TABLE [dbo].[COMMENTAIRE] (
	[IDCOMMENTAIRE] int not null primary key,
	[LIBELLE] varchar(1000),
	[TITRE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[COMODETRANS] (
	[IDMODETRANSPORT] int,
	[IDTRANS] int
)
GO

CREATE TABLE [dbo].[COMPENSATIONRATE] (
	[IDTIERS_DISTRIBUTOR] int,
	[IDTIERS_DEPOT] int,
	[TAUX] decimal(18,6),
	[IDMODECOMPENSATION] int
)
GO

CREATE TABLE [dbo].[COMPTE] (
	[IDCOMPTE] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[COMPTETRANS] (
	[IDCOMPTETRANS] int identity(1,1) not null primary key,
	[IDTIERS] int,
	[IDTRANS] int,
	[IDCOMPTE] int
)
GO

CREATE TABLE [dbo].[COND] (
	[IDCOND] int not null primary key,
	[LIBELLE] varchar(1000),
	[ILS_PARTSBASE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CONSIGNEEXP] (
	[ID] int not null primary key,
	[LIBELLE] varchar(100)
)
GO

CREATE TABLE [dbo].[CONST] (
	[NOM] varchar(100) not null primary key,
	[VALEUR] varchar(1000)
)
GO

CREATE TABLE [dbo].[CONST_REPAIRTYPE] (
	[ID] int not null primary key,
	[IDCOND] int,
	[RANG] int,
	[VALEUR] varchar(1000)
)
GO

CREATE TABLE [dbo].[CONST_TYPEFACTURERRQ] (
	[ID] int not null primary key,
	[NOM] varchar(1000)
)
GO

CREATE TABLE [dbo].[CONST_TYPEFACTURERO] (
	[ID] int not null primary key,
	[NOM] varchar(1000)
)
GO

CREATE TABLE [dbo].[CONTACT] (
	[IDCONTACT] int not null primary key,
	[IDTIERS] int,
	[IDDEPARTEMENT] int,
	[DEFAUT] bit,
	[IDSITE] int,
	[NOM] varchar(1000),
	[PRENOM] varchar(1000),
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[DOMICILE] varchar(1000),
	[ETAT] varchar(1000),
	[FAX] varchar(1000),
	[FONCTION] varchar(1000),
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[MOBILE] varchar(1000),
	[NOTE] varchar(1000),
	[SITA] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CONTACTCMDCLIENT] (
	[IDCONTACT] int not null primary key,
	[IDPAYS] int,
	[IDTIERS] int,
	[IDSITE] int,
	[IDDEPARTEMENT] int,
	[IDCMDCLIENT] int,
	[NOM] varchar(1000),
	[PRENOM] varchar(1000),
	[MOBILE] varchar(1000),
	[TEL] varchar(1000),
	[DOMICILE] varchar(1000),
	[FAX] varchar(1000),
	[MAIL] varchar(1000),
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[ZC] varchar(1000),
	[VILLE] varchar(1000),
	[ETAT] varchar(1000),
	[FONCTION] varchar(1000),
	[SITA] varchar(1000),
	[NOTE] varchar(8000),
	[DEFAUT] bit,
	[USER] int,
	[DATE] datetime,
	[IDCONTACTORIGINE] int
)
GO

CREATE TABLE [dbo].[CONTACTCMDFOUR] (
	[IDCMDFOUR] int,
	[PRENOM] varchar(1000),
	[DEFAUT] bit,
	[IDDEPARTEMENT] int,
	[NOM] varchar(1000),
	[FAX] varchar(1000),
	[IDCONTACT] int,
	[IDSITE] int,
	[MAIL] varchar(1000),
	[TEL] varchar(1000),
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[DOMICILE] varchar(1000),
	[ETAT] varchar(1000),
	[FONCTION] varchar(1000),
	[IDPAYS] int,
	[IDTIERS] int,
	[MOBILE] varchar(1000),
	[NOTE] varchar(1000),
	[SITA] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CONTACTDEVISCLIENT] (
	[PRENOM] varchar(1000),
	[NOM] varchar(1000),
	[DEFAUT] bit,
	[IDDEVISCLIENT] int,
	[FAX] varchar(1000),
	[TEL] varchar(1000),
	[IDDEPARTEMENT] int,
	[MAIL] varchar(1000),
	[IDCONTACT] int,
	[IDSITE] int,
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[DOMICILE] varchar(1000),
	[ETAT] varchar(1000),
	[FONCTION] varchar(1000),
	[IDPAYS] int,
	[MOBILE] varchar(1000),
	[NOTE] varchar(1000),
	[SITA] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000),
	[DATE] datetime,
	[IDTIERS] int,
	[USER] int
)
GO

CREATE TABLE [dbo].[CONTACTDEVISFOUR] (
	[PRENOM] varchar(1000),
	[DEFAUT] bit,
	[IDDEPARTEMENT] int,
	[IDDEVISFOUR] int,
	[NOM] varchar(1000),
	[FAX] varchar(1000),
	[IDCONTACT] int,
	[IDSITE] int,
	[TEL] varchar(1000),
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[DOMICILE] varchar(1000),
	[ETAT] varchar(1000),
	[FONCTION] varchar(1000),
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[MOBILE] varchar(1000),
	[NOTE] varchar(1000),
	[SITA] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000),
	[DATE] datetime,
	[IDTIERS] int,
	[USER] int
)
GO

CREATE TABLE [dbo].[COORD] (
	[IDCOORD] int not null primary key,
	[IDTIERS] int,
	[IDTYPE] int,
	[IDPAYS] int,
	[NOMSITE] varchar(1000),
	[VILLE] varchar(1000),
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[FAX] varchar(1000),
	[MAIL] varchar(1000),
	[TEL] varchar(1000),
	[ZC] varchar(1000),
	[ETAT] varchar(1000),
	[DEFAUT] bit,
	[DATE] datetime,
	[USER] int,
	[IDDEVISE] int,
	[IDTVA] int
)
GO

CREATE TABLE [dbo].[COPARAMTRANS] (
	[IDPARAMTRANS] int,
	[IDTIERS] int,
	[IDTYPEPARAM] int
)
GO

CREATE TABLE [dbo].[COULEUR] (
	[IDCOULEUR] int not null primary key,
	[IDCAT] int,
	[NOM] varchar(1000),
	[R] int,
	[V] int,
	[B] int
)
GO

CREATE TABLE [dbo].[CREDIBILITE] (
	[IDCREDIBILITE] int not null primary key,
	[LIBELLE] varchar(1000),
	[PREVENTION] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[CRITICITE] (
	[IDCRITICITE] int not null primary key,
	[LIBELLE] varchar(1000),
	[STORE_LEADTIME] varchar(1000),
	[PURCHASE_LEADTIME] decimal(18,4),
	[SALES_LEADTIME] varchar(1000),
	[LIBELLEIMP] varchar(1000),
	[TOTAL_STOCK_LEADTIME] int,
	[TOTAL_VENDOR_LEADTIME] int,
	[DEFAUT] bit
)
GO

CREATE TABLE [dbo].[CUSTOMER_PACKINGLIST] (
	[ID] int not null identity(1,1) primary key,
	[IDTIERS] int,
	[PKG_REQUIRED] bit,
	[CONTRAT] varchar(1000),
	[DESCR] varchar(1000),
	[IDUOM] int,
	[NOMPRINT] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[CUSTOMER_WEBACCESS] (
	[IDTIERS] int,
	[LOGIN] varchar(1000),
	[PASSWORD] varchar(1000),
	[ACTIVATED] bit
)
GO

CREATE TABLE [dbo].[DELAISPAIEMENT] (
	[IDDELAISPAIEMENT] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[DEPARTEMENT] (
	[IDDEPARTEMENT] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[DEPOT] (
	[IDDEPOT] int not null primary key,
	[IDTIERS] int,
	[IDTIERS_SITEPROP] int,
	[CODE] varchar(1000),
	[NOM] varchar(1000),
	[COMPTABILITE] varchar(1000),
	[CODENAME] varchar(1000),
	[EXTRACT] varchar(1000),
	[SITEWEB] varchar(1000),
	[VIRTUEL] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[DESCRIPTION] (
	[IDDESCRIPTION] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[DEVISCLIENT] (
	[IDDEVISCLIENT] int not null primary key,
	[IDSTATUT] int,
	[IDSITE] int,
	[OPERATEUR] varchar(1000),
	[IDCLIENT] int,
	[IDOPSTATUT] int,
	[IDDEVISE] int,
	[IDTYPE] int,
	[IDCRITICITE] int,
	[NUMDOC] varchar(1000),
	[IDBANETTE] int,
	[EXPIRYDATE] datetime,
	[IDTVA] int,
	[DATEDEVIS] datetime,
	[IDDELAISPAIEMENT] int,
	[MAILOPERATEUR] varchar(1000),
	[REFCLIENT] varchar(1000),
	[IDMODEPAIEMENT] int,
	[COMMENTAIRE] varchar(1000),
	[IDNUMDOC] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[DEVISE] (
	[IDDEVISE] int not null primary key,
	[LIBELLE] varchar(1000),
	[TAUXSECU] decimal(18,4),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[DEVISFOUR] (
	[IDDEVISFOUR] int not null primary key,
	[IDFOUR] int,
	[IDSTATUT] int,
	[IDDEVISFOURPRINCIPAL] int,
	[IDCRITICITE] int,
	[IDTYPE] int,
	[NUMDOC] varchar(1000),
	[DATEDEVIS] datetime,
	[IDBANETTE] int,
	[DEADLINE] datetime,
	[IDOPSTATUT] int,
	[OPERATEUR] varchar(1000),
	[REFFOUR] varchar(1000),
	[COMMENTAIRE] varchar(1000),
	[DATE] datetime,
	[MAILOPERATEUR] varchar(1000),
	[USER] int
)
GO

CREATE TABLE [dbo].[DEVISFOURPRINCIPAL] (
	[IDDEVISFOURPRINCIPAL] int not null primary key,
	[IDSITE] int,
	[NUMDOC] varchar(1000),
	[IDNUMDOC] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[DISCREPANCY] (
	[IDDISCREPANCY] int not null primary key,
	[NUMDOC] varchar(1000),
	[IDOPERATEURCORRECTION] int,
	[IDNUMDOC] int,
	[IDOPDISVAL] int,
	[IDOPERATEURDISCREPANCY] int,
	[IDOPCORVAL] int,
	[COMCORRECTION] varchar(1000),
	[COMDISCREPANCY] varchar(1000),
	[DATECORRECTION] datetime,
	[DATEDISCREPANCY] datetime,
	[DATELIMITE] datetime,
	[ENTREESTOCK] bit,
	[DATE] datetime,
	[USER] int,
	[IDLGNE] int,
	[IDLGNS] int
)
GO

CREATE TABLE [dbo].[DISCREPANCY_QUALITY] (
	[IDDISCREPANCY] int,
	[DATECLOTUREQUALITY] datetime,
	[IDUSERQUALITY] int,
	[COMMENTQUALITY] varchar(8000)
)
GO

CREATE TABLE [dbo].[DOCUMENTATION] (
	[IDDOCUMENTATION] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[DONNEEDIVERS] (
	[IDDONNEEDIVERS] int not null primary key,
	[NOM] varchar(1000),
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[DROITACCES] (
	[IDDROITACCES] int not null primary key,
	[IDCATEGORIE] int,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[DROITGROUPE] (
	[CONSULTER] bit,
	[CREER] bit,
	[MODIFIER] bit,
	[SUPPRIMER] bit,
	[IDGROUPE] int,
	[IDDROITACCES] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[EFFECTIVITE] (
	[IDEFFECTIVITE] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[ELIGIBILITE] (
	[IDLGNCMDCLIENT] int not null references lgncmdclient(idlgncmdclient) on delete cascade,
	[IDLGNE] int not null references lgne(idlgne) on delete cascade,
	[DATEELIGIBILITE] datetime not null,
	constraint u unique (idlgncmdclient, idlgne)
)
GO

CREATE TABLE [dbo].[ERREUR] (
	[CHAMPS1] varchar(1000),
	[IDSESSION] int,
	[CHAMPS2] varchar(1000)
)
GO

CREATE TABLE [dbo].[ES] (
	[IDLGNE] int,
	[IDLGNS] int
)
GO

CREATE TABLE [dbo].[EXCLUSIVITE_CLIENT] (
	[IDTIERS_CUSTOMER] int,
	[IDTIERS_OUTLET] int
)
GO

CREATE TABLE [dbo].[EXC_CMDCLIENT] (
	[ID] int identity(1,1) primary key,
	[IDSTATUT] int,
	[NUMDOC] varchar(1000),
	[IDTIERS_CUSTOMER] int,
	[REFCUSTOMER] varchar(1000),
	[IDEXCTYPE] int,
	[DSTOCUSTOMER] bit,
	[IDCRITICITE] int,
	[IDOUTLET] int,
	[DATECMD] datetime,
	[IDCURRENCY] int,
	[IDDELAISPAIEMENT] int,
	[IDMODEPAIEMENT] int,
	[IDTVA] int
)
GO

CREATE TABLE [dbo].[EXC_CMDFOUR] (
	[ID] int identity(1,1) primary key,
	[NUMDOC] varchar(1000),
	[IDEXC_CMDCLIENT] int,
	[IDSTATUT] int,
	[DSTOCUSTOMER] bit,
	[IDCRITICITE] int,
	[IDSITE] int,
	[DATECMD] datetime,
	[IDTIERS_FOUR] int
)
GO

CREATE TABLE [dbo].[EXC_CMDINFACTURE] (
	[IDFACTURE] int,
	[IDEXC_CMDCLIENT] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[EXC_CONTACTCMDCLIENT] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[EXC_CONTACTCMDFOUR] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[EXC_FRAISLGNCMDCLIENT] (
	[IDDOCPARENT] int,
	[IDEXC_LGNCMDCLIENT] int
)
GO

CREATE TABLE [dbo].[EXC_FRAISLGNCMDFOUR] (
	[IDDOCPARENT] int,
	[IDEXC_LGNCMDFOUR] int
)
GO

CREATE TABLE [dbo].[EXC_INFOSDELIVERYCMDCLIENT] (
	[NOMSITE] varchar(1000),
	[IDDOCPARENT] int,
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[FAX] varchar(1000),
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000)
)
GO

CREATE TABLE [dbo].[EXC_INFOSDELIVERYCMDFOUR] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[EXC_INFOSENVOICMDCLIENT] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[EXC_INFOSENVOICMDFOUR] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[EXC_INFOSINVOICECMDCLIENT] (
	[NOMSITE] varchar(1000),
	[IDDOCPARENT] int,
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[FAX] varchar(1000),
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000)
)
GO

CREATE TABLE [dbo].[EXC_INFOSINVOICECMDFOUR] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[EXC_INFOSREPAIRCMDCLIENT] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[EXC_INFOSREPAIRCMDFOUR] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[EXC_INFOSTRANSITAIRECMDCLIENT] (
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[FAX] varchar(1000),
	[IDDOCPARENT] int,
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[NOMSITE] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000)
)
GO

CREATE TABLE [dbo].[EXC_LGNCMDCLIENT] (
	[ID] int identity(1,1) primary key,
	[IDDOCPARENT] int,
	[EXCHANGERATEDATE] datetime,
	[IDDEVISEV] int,
	[PRIXUNITV] decimal(18,4)
)
GO

CREATE TABLE [dbo].[EXC_LGNCMDFOUR] (
	[ID] int identity(1,1) primary key,
	[IDDOCPARENT] int,
	[IDDEVISE] int,
	[IDEXC_LGNCMDCLIENT] int,
	[PRIXEXCHANGE] decimal(18,4)
)
GO

CREATE TABLE [dbo].[EXP] (
	[IDEXP] int not null primary key,
	[DATEEXP] datetime,
	[NUMDOC] varchar(1000),
	[IDCMDCLIENT] int,
	[IDPACKINGLIST] int,
	[IDSITE] int,
	[IDREP_CMDFOUR] int,
	[IDEXC_CMDCLIENT] int,
	[AWB] varchar(1000),
	[DATE] datetime,
	[USER] int,
	[IDEXC_CMDFOUR] int,
	[IDKIT_WORKORDER] int,
	[IDREP_CMDCLIENT] int,
	[DATEREADYTOSHIP] datetime,
	[EX1EUR1] varchar(1000),
	[FLAGHANDDELIVERED] bit,
	[DATEDOCDOUANE] datetime,
	[FLAGSHIPPED] bit,
	[IDNUMDOC] int,
	[IDTRANS] int,
	[DATECOLLECTEDBYFA] datetime,
	[DATEHANDDELIVERED] datetime,
	[DATESHIPPED] datetime,
	[FLAGCOLLECTEDBYFA] bit,
	[IDTYPES] int,
	[AUTOGENERATE] bit,
	[COCENCLOSED] varchar(1000),
	[IDCRITICITE] int,
	[NUMITEM] int,
	[COMMENTAIRE] varchar(1000)
)
GO

CREATE TABLE [dbo].[FACTURE] (
	[IDFACTURE] int not null primary key,
	[IDTYPEFACTURE] int,
	[NUMDOC] varchar(1000),
	[IDSTATUT] int,
	[DATEDEBUTECH] datetime,
	[IDTIERS] int,
	[REFTIERS] varchar(1000),
	[IDDEVISE] int,
	[IDBANETTE] int,
	[IDFACTUREPARENT] int,
	[DATECAPTURED] datetime,
	[IDSITE] int,
	[IDTVA] int,
	[DATEECH] datetime,
	[IDOPSTATUT] int,
	[COEFFINVOICE] decimal(18,4),
	[COMMENTAIRE] varchar(1000),
	[IDDELAISPAIEMENT] int,
	[IDTYPEDOC] int,
	[NRTVA] varchar(1000),
	[OPERATEUR] varchar(1000),
	[OPTIONCALCULINVOICE] int,
	[DATE] datetime,
	[EXCHANGERATEDATEOPTION] int,
	[IDMODEPAIEMENT] int,
	[IDNUMDOC] int,
	[ISDISTRIBUTOR] bit,
	[USER] int,
	[IDUSER] int
)
GO

CREATE TABLE [dbo].[FAMILLE] (
	[IDFAMILLE] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[FILTREGRID] (
	[ID] int not null identity(1,1) primary key,
	[IDSPREAD] int,
	[IDUSER] int,
	[DEFAUT] bit,
	[NOM] varchar(1000),
	[TRI] varchar(1000)
)
GO

CREATE TABLE [dbo].[FILTREGRIDCOLUMN] (
	[ID] int not null identity(1,1) primary key,
	[IDFILTREGRID] int,
	[IDSPREADCOLUMN] int,
	[FILTRE] varchar(1000)
)
GO

CREATE TABLE [dbo].[FORMAT] (
	[IDFORMAT] int not null primary key,
	[IDTYPEDOC] int,
	[IDSITE] int,
	[IDSOUSTYPEDOC] int,
	[LIBELLE] varchar(1000),
	[DEFAUT] bit,
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[FORMATTYPECOMPTEUR] (
	[IDFORMATTYPECOMPTEUR] int not null primary key,
	[IDFORMAT] int,
	[IDTYPECOMPTEUR] int,
	[RANG] int,
	[VALEUR] varchar(1000),
	[VALEURINIT] varchar(1000),
	[INCREMENT] int,
	[NBDIGIT] int,
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[FOURCERTIF] (
	[IDINFOSFOUR] int,
	[DATEFIN] datetime,
	[IDCERTIFFOURCODE] int,
	[COMMENTAIRE] varchar(1000),
	[DATEDEB] datetime,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[FRAIS] (
	[IDFRAIS] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[FRAISFACTURE] (
	[IDFRAISFACTURE] int not null primary key,
	[IDFACTURE] int,
	[IDDEVISE] int,
	[VALEUR] varchar(1000),
	[IDFRAIS] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[FRAISLGNCMDCLIENT] (
	[IDFRAISLGNCMDCLIENT] int not null primary key,
	[IDLGNCMDCLIENT] int,
	[IDFRAIS] int,
	[IDDEVISE] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[IDCMDCLIENT] int,
	[USER] int
)
GO

CREATE TABLE [dbo].[FRAISLGNCMDFOUR] (
	[IDFRAISLGNCMDFOUR] int not null primary key,
	[IDLGNCMDFOUR] int,
	[IDFRAIS] int,
	[IDDEVISE] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[FRAISLGNDEVISCLIENT] (
	[IDFRAISLGNDEVISCLIENT] int not null primary key,
	[IDLGNDEVISCLIENT] int,
	[IDFRAIS] int,
	[IDDEVISE] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[IDDEVISCLIENT] int,
	[USER] int
)
GO

CREATE TABLE [dbo].[FRAISLGNDEVISFOUR] (
	[IDFRAISLGNDEVISFOUR] int not null primary key,
	[IDLGNDEVISFOUR] int,
	[IDFRAIS] int,
	[IDDEVISE] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[IDDEVISFOUR] int,
	[USER] int
)
GO

CREATE TABLE [dbo].[FRAISLGNE] (
	[IDFRAISLGNE] int not null primary key,
	[IDLGNE] int,
	[IDFRAIS] int,
	[IDDEVISE] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[FRAISLGNFACTURE] (
	[IDFRAISLGNFACTURE] int not null primary key,
	[IDLGNFACTURE] int,
	[IDFRAIS] int,
	[IDDEVISE] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[IDFACTURE] int,
	[USER] int
)
GO

CREATE TABLE [dbo].[FRAISPRIXPN] (
	[IDFRAISPRIXPN] int not null primary key,
	[IDPRIXPN] int,
	[DATE] datetime,
	[IDDEVISE] int,
	[IDFRAIS] int,
	[IDLGNE] int,
	[IDLGNFACTURE] int,
	[USER] int,
	[VALEUR] varchar(1000),
	[IDFACTURE] int
)
GO

CREATE TABLE [dbo].[GROUPE] (
	[IDGROUPE] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[INCOTERM] (
	[IDINCOTERM] int not null primary key,
	[SIGLE] varchar(1000),
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[INFOSCLIENT] (
	[IDINFOSCLIENT] int not null primary key,
	[IDTIERS] int,
	[REMISE] decimal(18,4),
	[EXCHANGERATEDATEOPTION] int,
	[NRTVA] varchar(1000),
	[SITEWEB] varchar(1000),
	[ASSURANCE] bit,
	[DATE] datetime,
	[IDCOMMERCIAL] int,
	[IDCREDIBILITE] int,
	[IDINCOTERM] int,
	[USER] int,
	[FRAISPORT] bit,
	[TERMES] bit,
	[IDJOURS] int,
	[LOCKED] bit,
	[SAFETYCAF] varchar(1000)
)
GO

CREATE TABLE [dbo].[INFOSCMDCLIENT] (
	[IDINFOSCMDCLIENT] int not null primary key,
	[LNOMSITE] varchar(1000),
	[FNOMSITE] varchar(1000),
	[IDCMDCLIENT] int,
	[DATE] datetime,
	[USER] int,
	[IDTRANSITAIRE] int,
	[LIDPAYS] varchar(1000),
	[TIDPAYS] varchar(1000),
	[TNOMSITE] varchar(1000),
	[FIDPAYS] varchar(1000),
	[IDCOMPTE] int,
	[TADRESSE1] varchar(1000),
	[TADRESSE2] varchar(1000),
	[TADRESSE3] varchar(1000),
	[TETAT] varchar(1000),
	[TFAX] varchar(1000),
	[TMAIL] varchar(1000),
	[TTEL] varchar(1000),
	[TVILLE] varchar(1000),
	[TZC] varchar(1000),
	[LADRESSE1] varchar(1000),
	[LADRESSE2] varchar(1000),
	[LADRESSE3] varchar(1000),
	[LETAT] varchar(1000),
	[LFAX] varchar(1000),
	[LMAIL] varchar(1000),
	[LTEL] varchar(1000),
	[LVILLE] varchar(1000),
	[LZC] varchar(1000),
	[FADRESSE1] varchar(1000),
	[FADRESSE2] varchar(1000),
	[FADRESSE3] varchar(1000),
	[FETAT] varchar(1000),
	[FFAX] varchar(1000),
	[FMAIL] varchar(1000),
	[FTEL] varchar(1000),
	[FVILLE] varchar(1000),
	[FZC] varchar(1000)
)
GO

CREATE TABLE [dbo].[INFOSCMDFOUR] (
	[IDINFOSCMDFOUR] int not null primary key,
	[IDCMDFOUR] int,
	[DATE] datetime,
	[USER] int,
	[IDTRANSITAIRE] int,
	[TNOMSITE] varchar(1000),
	[FIDPAYS] varchar(1000),
	[TADRESSE1] varchar(1000),
	[TADRESSE2] varchar(1000),
	[TADRESSE3] varchar(1000),
	[TETAT] varchar(1000),
	[TFAX] varchar(1000),
	[TIDPAYS] varchar(1000),
	[TMAIL] varchar(1000),
	[TTEL] varchar(1000),
	[TVILLE] varchar(1000),
	[TZC] varchar(1000),
	[FNOMSITE] varchar(1000),
	[IDCOMPTE] int,
	[LNOMSITE] varchar(1000),
	[FADRESSE1] varchar(1000),
	[FADRESSE2] varchar(1000),
	[FADRESSE3] varchar(1000),
	[FETAT] varchar(1000),
	[FFAX] varchar(1000),
	[FMAIL] varchar(1000),
	[FTEL] varchar(1000),
	[FVILLE] varchar(1000),
	[FZC] varchar(1000),
	[LADRESSE1] varchar(1000),
	[LADRESSE2] varchar(1000),
	[LADRESSE3] varchar(1000),
	[LETAT] varchar(1000),
	[LFAX] varchar(1000),
	[LIDPAYS] varchar(1000),
	[LMAIL] varchar(1000),
	[LTEL] varchar(1000),
	[LVILLE] varchar(1000),
	[LZC] varchar(1000)
)
GO

CREATE TABLE [dbo].[INFOSDEVISCLIENT] (
	[IDINFOSDEVISCLIENT] int not null primary key,
	[DATE] datetime,
	[USER] int,
	[IDDEVISCLIENT] int,
	[FADRESSE1] varchar(1000),
	[FADRESSE2] varchar(1000),
	[FADRESSE3] varchar(1000),
	[FETAT] varchar(1000),
	[FFAX] varchar(1000),
	[FIDPAYS] varchar(1000),
	[FMAIL] varchar(1000),
	[FNOMSITE] varchar(1000),
	[FTEL] varchar(1000),
	[FVILLE] varchar(1000),
	[FZC] varchar(1000),
	[LADRESSE1] varchar(1000),
	[LADRESSE2] varchar(1000),
	[LADRESSE3] varchar(1000),
	[LETAT] varchar(1000),
	[LFAX] varchar(1000),
	[LIDPAYS] varchar(1000),
	[LMAIL] varchar(1000),
	[LNOMSITE] varchar(1000),
	[LTEL] varchar(1000),
	[LVILLE] varchar(1000),
	[LZC] varchar(1000)
)
GO

CREATE TABLE [dbo].[INFOSDEVISFOUR] (
	[IDINFOSDEVISFOUR] int not null primary key,
	[NOMSITE] varchar(1000),
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[ETAT] varchar(1000),
	[FAX] varchar(1000),
	[IDDEVISFOUR] int,
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[INFOSENVOICMDCLIENT] (
	[DATEENVOI] datetime,
	[IDCMDCLIENT] int,
	[IDOPERATEUR] int,
	[NUMVERSION] int,
	[AUTRE] varchar(1000),
	[IDENVOI] int,
	[METHODE] varchar(1000),
	[REMARQUE] varchar(1000)
)
GO

CREATE TABLE [dbo].[INFOSENVOICMDFOUR] (
	[IDCMDFOUR] int,
	[IDOPERATEUR] int,
	[NUMVERSION] int,
	[DATEENVOI] datetime,
	[IDENVOI] int,
	[METHODE] varchar(1000),
	[REMARQUE] varchar(1000),
	[AUTRE] varchar(1000)
)
GO

CREATE TABLE [dbo].[INFOSENVOIDEVISCLIENT] (
	[IDDEVISCLIENT] int,
	[IDOPERATEUR] int,
	[NUMVERSION] int,
	[AUTRE] varchar(1000),
	[DATEENVOI] datetime,
	[IDENVOI] int,
	[METHODE] varchar(1000),
	[REMARQUE] varchar(1000)
)
GO

CREATE TABLE [dbo].[INFOSENVOIDEVISFOUR] (
	[IDDEVISFOUR] int,
	[IDOPERATEUR] int,
	[NUMVERSION] int,
	[DATEENVOI] datetime,
	[IDENVOI] int,
	[METHODE] varchar(1000),
	[REMARQUE] varchar(1000),
	[AUTRE] varchar(1000)
)
GO

CREATE TABLE [dbo].[INFOSENVOIFACTURE] (
	[IDFACTURE] int,
	[IDOPERATEUR] int,
	[NUMVERSION] int,
	[AUTRE] varchar(1000),
	[DATEENVOI] datetime,
	[IDENVOI] int,
	[METHODE] varchar(1000),
	[REMARQUE] varchar(1000)
)
GO

CREATE TABLE [dbo].[INFOSFOUR] (
	[IDINFOSFOUR] int not null primary key,
	[IDTIERS] int,
	[SITEWEB] varchar(1000),
	[DATEAPPROVED] DATETIME,
	[IDUSERAPPROVED] int,
	[DATE] datetime,
	[IDCREDIBILITE] int,
	[MLV] varchar(1000),
	[MOV] varchar(1000),
	[REMISE] decimal(18,4),
	[DIRECT] bit,
	[USER] int
)
GO

-- Bank and accounts printed on an invoice (grids 2099 and 2100 of CInvoice; IDTIERS_OUTLET holds the IDFACTURE).
CREATE TABLE [dbo].[INFOSINVOICE_BANK] (
	[ID] int identity(1,1) not null primary key,
	[IDTIERS_OUTLET] int,
	[CODE] varchar(1000),
	[BANK] varchar(1000),
	[ADRESS] varchar(1000),
	[TEL] varchar(1000),
	[FAX] varchar(1000),
	[DEFAUT] bit,
	[CLEARING] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[INFOSINVOICE_BANK_ACCOUNT] (
	[ID] int identity(1,1) not null primary key,
	[IDBANK] int,
	[CODE] varchar(1000),
	[NOM] varchar(1000),
	[SWIFTCODE] varchar(1000),
	[DEVISE1] varchar(1000),
	[ACCOUNT1] varchar(1000),
	[DEFAUT] bit,
	[IDDEVISE] int,
	[DEFAUTDEVISE] bit,
	[USER] int,
	[DATE] datetime
)
GO

-- Bank and accounts of an outlet (grids 2095 and 2096 of CSite.getBankAndAccount; IDTIERS_OUTLET holds the site's IDTIERS).
CREATE TABLE [dbo].[INFOSSITE_BANK] (
	[ID] int identity(1,1) not null primary key,
	[IDTIERS_OUTLET] int,
	[CODE] varchar(1000),
	[BANK] varchar(1000),
	[ADRESS] varchar(1000),
	[TEL] varchar(1000),
	[FAX] varchar(1000),
	[DEFAUT] bit,
	[CLEARING] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[INFOSSITE_BANK_ACCOUNT] (
	[ID] int identity(1,1) not null primary key,
	[IDBANK] int,
	[CODE] varchar(1000),
	[NOM] varchar(1000),
	[SWIFTCODE] varchar(1000),
	[DEVISE1] varchar(1000),
	[ACCOUNT1] varchar(1000),
	[DEFAUT] bit,
	[IDDEVISE] int,
	[DEFAUTDEVISE] bit,
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[INFOSSITE] (
	[IDINFOSSITE] int not null primary key,
	[IDTIERS] int,
	[SITEWEB] varchar(1000),
	[MLV] varchar(1000),
	[MOV] varchar(1000),
	[AUTODS] varchar(1000),
	[CHARGEAOG] varchar(1000),
	[ISDISTRIBUTOR] bit,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[INFOSTRANS] (
	[IDINFOSTRANS] int not null primary key,
	[IDTIERS] int,
	[IDCREDIBILITE] int,
	[SITEWEB] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[INSPECTION] (
	[IDINSPECTION] int not null primary key,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[INSPECTIONE] (
	[IDINSPECTION] int,
	[LIBELLE] varchar(1000),
	[VALEURDEF] varchar(1000),
	[ACTIF] bit,
	[NEUTRE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[INSPECTIONS] (
	[IDINSPECTION] int,
	[LIBELLE] varchar(1000),
	[VALEURDEF] varchar(1000),
	[ACTIF] bit,
	[NEUTRE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[INTERCHANGE] (
	[IDREF1] int,
	[IDREF2] int,
	[IDRELATION] int,
	[DATE] datetime,
	[USER] int,
	[COMMENTAIRE] varchar(1000),
	[IDDOCSCAN] int
)
GO

CREATE TABLE [dbo].[JOURNALSUPPRESSION] (
	[IDJOURNAL] int not null primary key,
	[IDUSER] int,
	[DATESUPPRESSION] datetime,
	[TYPEDOC] varchar(1000),
	[IDDOC] int,
	[IDENTIFIANTDOC] varchar(1000),
	[COMMENTAIRE] varchar(8000)
)
GO

CREATE TABLE [dbo].[JOURS] (
	[ID] int not null primary key,
	[LIBELLE] varchar(100) not null
)
GO

CREATE TABLE [dbo].[KIT] (
	[IDKIT] int not null,
	[IDREF] int not null,
	[IDUOM] int,
	[QTE] decimal(18,4),
	[RANG] int,
	[DATE] datetime,
	[USER] int,
	primary key ([IDKIT], [IDREF])
)
GO

CREATE TABLE [dbo].[KIT_LGNS_SNBN] (
	[IDLGNS] int,
	[SN] varchar(1000),
	[BN] varchar(1000)
)
GO

CREATE TABLE [dbo].[KIT_WORKORDER] (
	[ID] int identity(1,1) primary key,
	[NUMDOC] varchar(1000),
	[IDSTATUT] int,
	[IDTIERS_OUTLET] int
)
GO

CREATE TABLE [dbo].[LASTDOCUMENTS] (
	[ID] int identity(1,1) not null primary key,
	[IDUSER] int,
	[IDSOUSTYPEDOC] int,
	[NUMDOC] varchar(1000),
	[DATEUPDATE] datetime,
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[LGNCMDCLIENT] (
	[IDLGNCMDCLIENT] int not null primary key,
	[IDCMDCLIENT] int,
	[QTE] decimal(18,4),
	[IDREF] int,
	[IDLGNORIGINE] int,
	[IDUOMV] int,
	[SELECTION] bit,
	[PRIXUNITV] decimal(18,4),
	[IDDEVISEV] int,
	[IDCOND] int,
	[IDLGNDEVISCLIENT] int,
	[IDTIERSORIGINE] int,
	[DROPSHIPMENT] bit,
	[IDUOMA] int,
	[ITEM] varchar(1000),
	[RANG] int,
	[IDKIT_WORKORDER] int,
	[IDREFPARENT] int,
	[PRIXREMISE] decimal(18,4),
	[EXCHANGERATEDATE] datetime,
	[IDINCOTERM] int,
	[DELAIS] int,
	[MOQ] decimal(18,4),
	[BORNEMAX] decimal(18,4),
	[BORNEMIN] decimal(18,4),
	[DELAISA] int,
	[IDDEVISEA] int,
	[IDKITPARENT] int,
	[KIT] bit,
	[MLVA] decimal(18,4),
	[MOQA] decimal(18,4),
	[MOVA] decimal(18,4),
	[PRIXUNITA] decimal(18,4),
	[AGENT] decimal(18,4),
	[DATE] datetime,
	[IDLGNE] int,
	[USER] int,
	[IDCASPARTCMDCLIENT] int,
	[SN] varchar(1000),
	[CERTIFICATION] varchar(1000),
	[IDPRESTATION] int,
	[IDWO] int
)
GO

CREATE TABLE [dbo].[LGNCMDCLIENT_TYPEORIGINE] (
	[ID] int not null primary key,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[LGNCMDFOUR] (
	[IDLGNCMDFOUR] int not null primary key,
	[IDCMDFOUR] int,
	[IDLGNCMDCLIENT] int,
	[SELECTION] bit,
	[IDREF] int,
	[QTE] decimal(18,4),
	[IDUOM] int,
	[IDDEPOTRECE] int,
	[IDCOND] int,
	[RANG] int,
	[IDLGNCMDFOUREAPPRO] int,
	[DELAIS] int,
	[IDDEVISE] int,
	[PRIORITE] int,
	[PRIXUNIT] decimal(18,4),
	[IDTIERSDEST] int,
	[IDUOMSTOCK] int,
	[IDKITPARENT] int,
	[IDREFPARENT] int,
	[BORNEMAX] decimal(18,4),
	[BORNEMIN] decimal(18,4),
	[IDINCOTERM] int,
	[DATE] datetime,
	[IDLGNCMDFOURCONSOL] int,
	[IDLGNDEVISFOUR] int,
	[KIT] bit,
	[MLV] varchar(1000),
	[MOQ] decimal(18,4),
	[MOV] varchar(1000),
	[USER] int
)
GO

CREATE TABLE [dbo].[LGNDEVISCLIENT] (
	[IDLGNDEVISCLIENT] int not null primary key,
	[IDDEVISCLIENT] int,
	[SELECTION] bit,
	[IDLGNCMDCLIENT] int,
	[IDDEVISEV] int,
	[IDCOND] int,
	[IDUOMV] int,
	[IDREF] int,
	[IDREFPARENT] int,
	[QTE] decimal(18,4),
	[RANG] int,
	[DELAIS] int,
	[IDFOUR] int,
	[IDINCOTERM] int,
	[MOQ] decimal(18,4),
	[PRIXUNITV] decimal(18,4),
	[PRIXREMISE] decimal(18,4),
	[BORNEMAX] decimal(18,4),
	[BORNEMIN] decimal(18,4),
	[DATE] datetime,
	[DELAISA] int,
	[IDDEVISEA] int,
	[IDKITPARENT] int,
	[IDUOMA] int,
	[ITEM] varchar(1000),
	[KIT] bit,
	[MLVA] decimal(18,4),
	[MOQA] decimal(18,4),
	[MOVA] decimal(18,4),
	[PRIXUNITA] decimal(18,4),
	[USER] int,
	[EXCHANGERATEDATE] datetime,
	[IDCASPARTDEVISCLIENT] int,
	[AGENT] decimal(18,4),
	[IDLGNE] int,
	[IDPRESTATION] int,
	[SN] varchar(1000),
	[UNKNOWN_PN] varchar(1000),
	[CERTIFICATION] varchar(1000)
)
GO

CREATE TABLE [dbo].[LGNDEVISFOUR] (
	[IDLGNDEVISFOUR] int not null primary key,
	[IDDEVISFOUR] int,
	[IDFOUR] int,
	[IDUOM] int,
	[SELECTION] bit,
	[IDCOND] int,
	[IDREF] int,
	[IDDEVISE] int,
	[IDLGNCMDFOUR] int,
	[QTE] decimal(18,4),
	[RANG] int,
	[IDREFPARENT] int,
	[PRIXUNIT] decimal(18,4),
	[BORNEMAX] decimal(18,4),
	[BORNEMIN] decimal(18,4),
	[DELAIS] int,
	[IDKITPARENT] int,
	[KIT] bit,
	[MOQ] decimal(18,4),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[LGNE] (
	[IDLGNE] int not null primary key,
	[IDREF] int,
	[IDRECE] int,
	[SN] varchar(1000),
	[BN] varchar(1000),
	[IDDEPOT] int,
	[DATEPEREMPTION] datetime,
	[QTEUOMBASE] decimal(18,4),
	[IDCOND] int,
	[IDLGNCMDFOUR] int,
	[DATEFAB] datetime,
	[DATESORTIE] datetime,
	[IDUOM] int,
	[QTE] decimal(18,4),
	[IDDISCREPANCY] int,
	[SELECTION] bit,
	[DISCREPANCY] bit,
	[PRIX] decimal(18,4),
	[IDDEVISE] int,
	[IDLOCALISATION] int,
	[IDREP_LGNCMDFOUR] int,
	[AMDT] varchar(1000),
	[CSN] int,
	[CSO] int,
	[INTERNALNUMBER] varchar(1000),
	[TSN] int,
	[TSO] int,
	[IDEXC_LGNCMDFOUR] int,
	[IDINSPECTIONLIST] int,
	[AVAILABLEFORSALE] bit,
	[RANG] int,
	[IDEXC_LGNCMDCLIENT] int,
	[IDREP_LGNCMDCLIENT] int,
	[RANGPARENT] int,
	[WARRANTY_CYCLES] int,
	[WARRANTY_HOURS] int,
	[WARRANTY_MONTH] int,
	[IDLGNSAUTO] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[LGNEXPCLIENT] (
	[IDLGNEXPCLIENT] int not null primary key,
	[IDEXP] int,
	[IDLGNS] int,
	[IDLGNCMDCLIENT] int,
	[IDEXC_LGNCMDCLIENT] int,
	[IDREP_LGNCMDCLIENT] int,
	[NUMEROPACKAGE] int,
	[POIDSNET] decimal(18,4),
	[POIDSNETTOTAL] decimal(18,4),
	[IDEXC_LGNCMDFOUR] int,
	[IDREP_LGNCMDFOUR] int
)
GO

CREATE TABLE [dbo].[LGNFACTURE] (
	[IDLGNFACTURE] int not null primary key,
	[IDFACTURE] int,
	[IDLGN] int,
	[QTEUOMBASE] decimal(18,4),
	[QTE] decimal(18,4),
	[IDLGNFACTUREORIGINE] int,
	[RANG] int,
	[IDUOM] int,
	[PRIXREMISE] decimal(18,4),
	[IDDEVISE] int,
	[SELECTIONCREDITNOTE] bit,
	[EXCHANGERATEDATE] datetime,
	[IDREF] int,
	[PRIXUNIT] decimal(18,4),
	[ITEM] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[LGNFACTURE_CARACT] (
	[ID] int identity(1,1) not null primary key,
	[IDLGNFACTURE] int,
	[CARACT] varchar(1000),
	[CONTENU] varchar(1000),
	[DATE] datetime,
	[IDFACTURE] int,
	[USER] int
)
GO

CREATE TABLE [dbo].[LGNS] (
	[IDLGNS] int not null primary key,
	[QTEUOMBASE] decimal(18,4),
	[QTE] decimal(18,4),
	[IDUOM] int,
	[IDREF] int,
	[SELECTION] bit,
	[IDDISCREPANCY] int,
	[RANG] int,
	[DISCREPANCY] bit,
	[IDINSPECTIONLIST] int,
	[IDTYPES] int,
	[RANGPARENT] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[LICENCEIMPORT] (
	[IDLICENCEIMPORT] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[LICENCESITE] (
	[IDINFOSSITE] int,
	[IDLICENCEIMPORT] int,
	[DATE] datetime,
	[DATEEXP] datetime,
	[NUMERO] varchar(1000),
	[USER] int,
	[IDTIERS] int
)
GO

CREATE TABLE [dbo].[LOCALISATION] (
	[IDLOCALISATION] int not null primary key,
	[LIBELLE] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[MILSPEC] (
	[IDMILSPEC] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[MODEPAIEMENT] (
	[IDMODEPAIEMENT] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[MODETRANSPORT] (
	[IDMODETRANSPORT] int not null primary key,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[MOIS] (
	[IDMOIS] int not null primary key,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[NUMDOC] (
	[IDNUMDOC] int not null primary key,
	[IDFORMAT] int,
	[LIBELLE] varchar(1000),
	[USER] int,
	[DATE] datetime,
	[IDSOUSTYPEDOC] int
)
GO

CREATE TABLE [dbo].[OTANSPEC] (
	[IDOTANSPEC] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[PACKINGLIST] (
	[ID] int identity(1,1) not null primary key,
	[IDUSER_CREATEUR] int,
	[DATE] datetime,
	[DATEPACKING] datetime,
	[DESCRIPTION] varchar(1000),
	[IDUNITEPOIDS] int,
	[NBBOITE] int,
	[NOMPRINT] varchar(1000),
	[NUMCONTRAT] varchar(1000),
	[NUMDOC] varchar(1000),
	[USER] int
)
GO

CREATE TABLE [dbo].[PAIEMENT] (
	[IDPAIEMENT] int not null primary key,
	[BANQUE] varchar(1000),
	[COMPTE] varchar(1000),
	[DATE] datetime,
	[DATEPAIEMENT] datetime,
	[IDFACTURE] int,
	[IDMODEPAIEMENT] int,
	[MONTANT] decimal(18,4),
	[REFERENCE] varchar(1000),
	[REMARQUE] varchar(1000),
	[TAUX] decimal(18,4),
	[USER] int
)
GO

CREATE TABLE [dbo].[PARAMDIVERS] (
	[IDPARAMDIVERS] int not null primary key,
	[NOM] varchar(1000),
	[VALEUR] varchar(1000)
)
GO

CREATE TABLE [dbo].[PARAMFICHIERTRANS] (
	[IDPARAMTRANS] int,
	[IDTYPE] int,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[PAYS] (
	[IDPAYS] int not null primary key,
	[LIBELLE] varchar(1000),
	[VISIBLE] bit,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[PKG_INFOSDELIVERY] (
	[ID] int identity(1,1) not null primary key,
	[IDDOCPARENT] int,
	[NOMSITE] varchar(1000),
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[ZC] varchar(1000),
	[VILLE] varchar(1000),
	[ETAT] varchar(1000),
	[IDPAYS] int,
	[TEL] varchar(1000),
	[FAX] varchar(1000),
	[MAIL] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[POSTATUSOPTIONS] (
	[IDTIERS] int,
	[COND] bit,
	[CURRENCY] bit,
	[DNNUMDOC] bit,
	[DROPSHIP] bit,
	[EXTSELLPRICE] bit,
	[FINALDEST] bit,
	[HAZMAT] bit,
	[INVOICE] bit,
	[ITEM] bit,
	[MANUFACTURERCODE] bit,
	[PO] bit,
	[REQUISITION] bit,
	[SN] bit,
	[UNITPRICE] bit,
	[VENDORCODE] bit,
	[PAIEMENTRCVD] bit
)
GO

CREATE TABLE [dbo].[POTAUTO] (
	[IDPOTAUTO] int not null primary key,
	[IDREF] int,
	[IDTYPEACTIONMAINT] int,
	[TYPE] varchar(1000),
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[PREFCOULEUR] (
	[B] int,
	[IDCOULEUR] int,
	[IDUTILISATEUR] int,
	[R] int,
	[V] int
)
GO

CREATE TABLE [dbo].[PREFDIVERS] (
	[IDUTILISATEUR] int,
	[VALEUR] varchar(1000),
	[IDPARAMDIVERS] int
)
GO

CREATE TABLE [dbo].[PREFSPREAD] (
	[IDUTILISATEUR] int,
	[IDCOLONNE] int,
	[RANG] int,
	[VISIBLE] bit,
	[SELECTTOP] int,
	[ASCDESC] varchar(10),
	[WIDTH] int,
	[IDSPREAD] int,
	[COLOR] varchar(100)
)
GO

CREATE TABLE [dbo].[PRESTATION] (
	[IDPRESTATION] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[PRIXCAT] (
	[IDPRIXCAT] int not null primary key,
	[IDCAT] int,
	[IDCOND] int,
	[IDUOM] int,
	[IDDEVISE] int,
	[BORNEMIN] decimal(18,4),
	[BORNEMAX] decimal(18,4),
	[PRIX] decimal(18,4),
	[DELAIS] int,
	[DATEPRIX] datetime not null,
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[PRIXCATREPARATION] (
	[IDCAT] int,
	[IDPRIXCAT] int,
	[IDDEVISE] int,
	[IDPRESTATION] int,
	[IDUOM] int,
	[DATE] datetime,
	[DATEPRIX] datetime,
	[DELAIS] int,
	[PRIX] decimal(18,4),
	[USER] int
)
GO

CREATE TABLE [dbo].[PRIXPN] (
	[IDPRIXPN] int not null primary key,
	[IDLGNE] int,
	[IDLGNFACTURE] int,
	[DATEPRIX] datetime,
	[PRIX] decimal(18,4),
	[DATE] datetime,
	[IDDEVISE] int,
	[QTE] decimal(18,4),
	[USER] int,
	[IDFACTURE] int
)
GO

CREATE TABLE [dbo].[PTEDONNEEDIVERS] (
	[IDPTEDONNEEDIVERS] int not null primary key,
	[VALEUR] varchar(1000),
	[NOM] varchar(1000),
	[IDDONNEEDIVERS] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[RECE] (
	[IDRECE] int not null primary key,
	[DATERECE] datetime,
	[NUMDOC] varchar(1000),
	[IDCMDFOUR] int,
	[DATEPHYSICALLYRECEIVED] datetime,
	[IDSITE] int,
	[IDREP_CMDFOUR] int,
	[IDKIT_WORKORDER] int,
	[IDTYPEE] int,
	[IDEXC_CMDCLIENT] int,
	[IDEXC_CMDFOUR] int,
	[IDREP_CMDCLIENT] int,
	[SUPPLIERCOC] varchar(1000),
	[AWB] varchar(1000),
	[DATEDOCDOUANE] datetime,
	[IM4IM5] varchar(1000),
	[NUMBL] varchar(1000),
	[IDTRANS] int,
	[DATE] datetime,
	[IDNUMDOC] int,
	[USER] int,
	[COMMENTAIRE] varchar(1000),
	[IDCRITICITE] int,
	[NUMITEM] int,
	[AUTOGENERATE] bit,
	[CUST_SUPPLIED_MATERIAL] varchar(1000)
)
GO

CREATE TABLE [dbo].[REF] (
	[IDREF] int not null primary key,
	[PN] varchar(1000),
	[IDDESCRIPTION] int,
	[IDUOMBASE] int,
	[IDFABRICANT] int,
	[SERIALISE] bit,
	[DANGEREUX] bit,
	[IDDOCUMENTATION] int,
	[IDFAMILLE] int,
	[IDMILSPEC] int,
	[IDOTANSPEC] int,
	[IDLICENCEIMPORT] int,
	[IDTITRETARIF] int,
	[NUMDOCUMENTATION] varchar(1000),
	[SUIVIPEREMPTION] bit,
	[UNITCANBECOMBINED] bit,
	[KIT] bit,
	[REPARABLE] bit,
	[SUIVITPSSTOCK] bit,
	[IDAUTRESPEC] int,
	[IDCHAPITREATA] int,
	[TRIM] varchar(1000),
	[ROTABLE] bit,
	[UNITCANBESPLIT] bit,
	[COMMENTAIRE] varchar(1000),
	[DATE] datetime,
	[USER] int,
	[BOITE] bit,
	[CALIBRAGE] bit,
	[CIVIL] bit,
	[COMMENTPOTAUTO] varchar(1000),
	[ETOPS] bit,
	[HAUTEUR] decimal(18,4),
	[HAUTEURBOITE] decimal(18,4),
	[IDUNITEDIM] int,
	[IDUNITEDIMBOITE] int,
	[IDUNITEPOIDS] int,
	[IDUNITEPOIDSBOITE] int,
	[INGREDIENT] bit,
	[LARGEUR] decimal(18,4),
	[LARGEURBOITE] decimal(18,4),
	[LONGUEUR] decimal(18,4),
	[LONGUEURBOITE] decimal(18,4),
	[MILITAIRE] bit,
	[OUTILLAGE] bit,
	[POIDS] decimal(18,4),
	[POIDSBOITE] decimal(18,4),
	[GO] bit
)
GO

CREATE TABLE [dbo].[REFEFFECTIVITE] (
	[IDREF] int,
	[IDEFFECTIVITE] int,
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[RELATIONS] (
	[SUPPRESSION] varchar(1000),
	[CHAMPS] varchar(1000),
	[TABLE] varchar(1000),
	[MESSAGE] varchar(1000),
	[CHAMPSTABLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[RELATIONTIERS] (
	[IDTIERS1] int,
	[IDTIERS2] int,
	[TYPE] varchar(1000),
	[DEFAUT] bit,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[RELATIONTYPEINTERCHANGE] (
	[IDRELATION] int,
	[LIBELLE] varchar(1000),
	[IDRECIPROCITE] int,
	[IDTYPE1] int,
	[IDTYPE2] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[REMINDER] (
	[ID] int identity(1,1) not null primary key,
	[IDLGNCMDFOUR] int,
	[OK] bit,
	[DATERAPPEL] datetime,
	[PARTIALLYRECEIVED] bit,
	[PHYSICALLYRECEIVED] bit,
	[AWB] varchar(1000),
	[OPERATEUR] varchar(1000),
	[DATEENVOI] datetime,
	[COMMENT] varchar(8000),
	[DATEPHYSICALLY] datetime,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[REP_CMDCLIENT] (
	[ID] int identity(1,1) primary key,
	[IDSTATUT] int,
	[NUMDOC] varchar(1000),
	[IDCLIENT] int,
	[REFCLIENT] varchar(1000),
	[DSTOCUSTOMER] bit,
	[IDCRITICITE] int,
	[IDSITE] int,
	[DATECMD] datetime,
	[IDDELAISPAIEMENT] int,
	[IDDEVISE] int,
	[IDMODEPAIEMENT] int,
	[IDTVA] int
)
GO

CREATE TABLE [dbo].[REP_CMDFOUR] (
	[ID] int identity(1,1) primary key,
	[NUMDOC] varchar(1000),
	[IDREP_CMDCLIENT] int,
	[IDSTATUT] int,
	[IDCRITICITE] int,
	[IDEXC_CMDCLIENT] int,
	[DSTOCUSTOMER] bit,
	[IDSITE] int,
	[IDTIERS_REPAIRSHOP] int,
	[DATECMD] datetime,
	[IDCHOIXCLIENT] int,
	[TEARDOWNREPORT] varchar(1000)
)
GO

CREATE TABLE [dbo].[REP_CMDINFACTURE] (
	[IDFACTURE] int,
	[IDREP_CMDCLIENT] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[REP_CONTACTCMDCLIENT] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[REP_CONTACTCMDFOUR] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[REP_FRAISLGNCMDCLIENT] (
	[IDDOCPARENT] int,
	[IDREP_LGNCMDCLIENT] int
)
GO

CREATE TABLE [dbo].[REP_FRAISLGNCMDFOUR] (
	[IDDOCPARENT] int,
	[IDREP_LGNCMDFOUR] int
)
GO

CREATE TABLE [dbo].[REP_INFOSDELIVERYCMDCLIENT] (
	[NOMSITE] varchar(1000),
	[IDDOCPARENT] int,
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[FAX] varchar(1000),
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000),
	[ETAT] varchar(1000)
)
GO

CREATE TABLE [dbo].[REP_INFOSDELIVERYCMDFOUR] (
	[IDDOCPARENT] int,
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[ETAT] varchar(1000),
	[FAX] varchar(1000),
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[NOMSITE] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000)
)
GO

CREATE TABLE [dbo].[REP_INFOSENVOICMDCLIENT] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[REP_INFOSENVOICMDFOUR] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[REP_INFOSINVOICECMDCLIENT] (
	[NOMSITE] varchar(1000),
	[IDDOCPARENT] int,
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[FAX] varchar(1000),
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000),
	[ETAT] varchar(1000)
)
GO

CREATE TABLE [dbo].[REP_INFOSINVOICECMDFOUR] (
	[IDDOCPARENT] int,
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[ETAT] varchar(1000),
	[FAX] varchar(1000),
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[NOMSITE] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000)
)
GO

CREATE TABLE [dbo].[REP_INFOSREPAIRCMDCLIENT] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[REP_INFOSREPAIRCMDFOUR] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[REP_INFOSTRANSITAIRECMDCLIENT] (
	[IDDOCPARENT] int,
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[FAX] varchar(1000),
	[IDPAYS] int,
	[MAIL] varchar(1000),
	[NOMSITE] varchar(1000),
	[TEL] varchar(1000),
	[VILLE] varchar(1000),
	[ZC] varchar(1000)
)
GO

CREATE TABLE [dbo].[REP_INFOSTRANSITAIRECMDFOUR] (
	[IDDOCPARENT] int
)
GO

CREATE TABLE [dbo].[REP_LGNCMDCLIENT] (
	[ID] int identity(1,1) primary key,
	[IDDOCPARENT] int,
	[QTYTOREPAIR] decimal(18,4),
	[IDDEVISEV] int,
	[EXCHANGERATEDATE] datetime,
	[IDREF] int,
	[PRIXUNITV] decimal(18,4),
	[IDDEVISEA] int,
	[IDREPAIRTYPE] int,
	[PRIXLABOR] decimal(18,4),
	[PRIXSPARES] decimal(18,4)
)
GO

CREATE TABLE [dbo].[REP_LGNCMDFOUR] (
	[ID] int identity(1,1) primary key,
	[IDDOCPARENT] int,
	[IDDEVISE] int,
	[IDREF] int,
	[IDREP_LGNCMDCLIENT] int,
	[PRIXLABOR] decimal(18,4),
	[PRIXSPARES] decimal(18,4),
	[IDEXC_LGNCMDCLIENT] int,
	[IDREPAIRTYPE] int
)
GO

CREATE TABLE [dbo].[RESESTOCK] (
	[IDLGNE] int,
	[IDLGNCMDCLIENT] int,
	[QTEUOMBASE] decimal(18,4),
	[RANG] int,
	[IDREP_LGNCMDFOUR] int,
	[IDDOCPARENT] int,
	[IDEXC_LGNCMDCLIENT] int,
	[IDREP_LGNCMDCLIENT] int,
	[IDEXC_LGNCMDFOUR] int,
	[IDCMDCLIENT] int
)
GO

CREATE TABLE [dbo].[RESULTATINSPECTIONE] (
	[IDINSPECTIONLIST] int,
	[IDINSPECTION] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int,
	[IDLGNE] int
)
GO

CREATE TABLE [dbo].[RESULTATINSPECTIONS] (
	[IDINSPECTIONLIST] int,
	[IDINSPECTION] int,
	[VALEUR] varchar(1000),
	[DATE] datetime,
	[USER] int,
	[IDLGNS] int
)
GO

CREATE TABLE [dbo].[SCRAP] (
	[ID] int identity(1,1) primary key,
	[IDREP_LGNCMDFOUR] int
)
GO

CREATE TABLE [dbo].[SE] (
	[IDLGNS] int,
	[IDLGNE] int
)
GO

CREATE TABLE [dbo].[SERVERMESSAGE] (
	[IDDESTINATAIRE] int,
	[TEXTE] varchar(8000),
	[NONLU] bit,
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[SESSION] (
	[IDSESSION] int not null primary key,
	[NOM] varchar(1000),
	[PRENOM] varchar(1000),
	[DATEDEBUT] datetime,
	[DATEFIN] datetime,
	[VERSION] varchar(50),
	[ERREUR] bit
)
GO

CREATE TABLE [dbo].[SOUSTYPEDOC] (
	[IDSOUSTYPEDOC] int not null primary key,
	[IDTYPEDOC] int,
	[IDFORMATDEF] int,
	[LIBELLE] varchar(1000),
	[USER] int,
	[DATE] datetime,
	[RACINE] varchar(100)
)
GO

CREATE TABLE [dbo].[SPREAD] (
	[IDSPREAD] int not null primary key,
	[NOM] varchar(1000),
	[NEW] bit,
	[NOMTABLE] varchar(1000),
	[NOMVUE] varchar(1000),
	[FIXE] bit,
	[READONLY] bit,
	[ISPROC] bit,
	[ISOBJET] bit,
	[USETM] bit,
	[NBCOLCACHEES] int,
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[SPREADCOLONNE] (
	[IDCOLONNE] int not null primary key,
	[IDSPREAD] int,
	[IDCOLPARENT] int,
	[HEADER] varchar(1000),
	[RANGDEFAUT] int,
	[LOCK] int,
	[NOMCHAMPS] varchar(1000),
	[COLUMNTYPE] varchar(10),
	[POIDS] int,
	[READONLY] bit,
	[HALIGN] varchar(10),
	[PRIVATE] bit,
	[VISIBLEDEFAUT] bit,
	[WIDTHDEFAUT] int,
	[COMPULSORY] bit,
	[TOSAVE] bit,
	[PRIMARYKEY] bit,
	[FLAGTEXT] bit,
	[FLAGFILTRE] bit,
	[SELECTTOPDEFAUT] int,
	[SELECT] varchar(800),
	[WHERE] varchar(1000),
	[USER] int,
	[DATE] datetime,
	[FORMAT] varchar(1000)
)
GO

CREATE TABLE [dbo].[STATUT] (
	[IDSTATUT] int not null primary key,
	[LIBELLE] varchar(1000),
	[TYPEDOC] varchar(1000)
)
GO

CREATE TABLE [dbo].[STAT_REAPPRO_TEMPO] (
	[IDREF] int,
	[PN] varchar(1000),
	[PN_DESCRIPTION] varchar(1000),
	[QTESORTIE] decimal(18,4),
	[QTESTOCK] decimal(18,4),
	[QTESTOCKDISPO] decimal(18,4),
	[QTECOMMANDE] decimal(18,4),
	[QTECOMMANDEDISPO] decimal(18,4),
	[QTEPRECOMMANDE] decimal(18,4),
	[QTEPRECOMMANDEDISPO] decimal(18,4),
	[QTEMIN] decimal(18,4),
	[QTEMAXI] decimal(18,4),
	[QTEREAPPRO] decimal(18,4),
	[UOM] varchar(1000),
	[NBCOMMANDES] int,
	[SELLUNITPRICE] decimal(18,4),
	[VOLUMEBUDGETAIRESORTIES] decimal(18,4),
	[IDLASTVENDOR] int,
	[LASTPURCHASEPRICE] decimal(18,4),
	[LASTLEADTIME] int
)
GO

CREATE TABLE [dbo].[STOCK] (
	[IDDEPOT] int,
	[IDREF] int,
	[IDLOCALISATION] int,
	[QTEMAXI] decimal(18,4),
	[QTEMINI] decimal(18,4),
	[QTEREAPPRO] decimal(18,4),
	[QTESTOCK] decimal(18,4),
	[DATE] datetime,
	[QTECMD] decimal(18,4),
	[USER] int,
	[QTERESE] decimal(18,4)
)
GO

CREATE TABLE [dbo].[TAUX] (
	[DATE] datetime,
	[IDDEVISEREF] int,
	[SAISIE] varchar(1000),
	[IDDEVISE] int,
	[TAUX] decimal(18,4)
)
GO

CREATE TABLE [dbo].[TEMPO_NBPARCORMERCIALPARMOIS] (
	[MOIS] int NULL,
	[OPERATEUR] varchar(1000) NULL,
	[NB] int NULL
)
GO

CREATE TABLE [dbo].[TIERS] (
	[IDTIERS] int not null primary key,
	[NOM] varchar(1000),
	[CODE] varchar(1000),
	[IDDEVISE] int,
	[IDDELAISPAIEMENT] int,
	[IDMODEPAIEMENT] int,
	[IDTVA] int,
	[COMMENTAIRE] varchar(1000),
	[EXCLUDE_PROCESSINGTIME_STAT] BIT,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[TIERSTYPETIERS] (
	[IDTIERS] int,
	[IDTYPETIERS] int,
	[USER] int,
	[DATE] datetime
)
GO

CREATE TABLE [dbo].[TITRETARIF] (
	[IDTITRETARIF] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[TRACE] (
	[IDTRACE] int not null primary key,
	[TRACE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[TRANSIT] (
	[IDDESTINATAIRE] int,
	[IDTIERS] int
)
GO

CREATE TABLE [dbo].[TVA] (
	[IDTVA] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[TYPEACTIONMAINT] (
	[IDTYPEACTIONMAINT] int not null primary key,
	[LIBELLE] varchar(1000),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[TYPECMD] (
	[IDTYPECMD] int not null primary key,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[TYPECOMPTEUR] (
	[IDTYPECOMPTEUR] int not null primary key,
	[LIBELLE] varchar(1000),
	[TYPECOMPTEUR] varchar(1000)
)
GO

CREATE TABLE [dbo].[TYPECOORD] (
	[IDTYPECOORD] int not null primary key,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[TYPEDOC] (
	[IDTYPEDOC] int not null primary key,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[TYPEE] (
	[IDTYPEE] int not null primary key,
	[LIBELLE] varchar(1000),
	[LOCK] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[TYPEFACTURE] (
	[IDTYPEFACTURE] int not null primary key,
	[ISFACTURE] bit,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[TYPEINTERCHANGE] (
	[IDTYPEINTERCHANGE] int not null primary key,
	[BLOQUANT] varchar(1000),
	[LIBELLE] varchar(1000),
	[INCONNU] bit,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[TYPES] (
	[IDTYPES] int not null primary key,
	[LIBELLE] varchar(1000),
	[LOCK] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[TYPETIERS] (
	[IDTYPETIERS] int not null primary key,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[UNTRADUCTED] (
	[HEADER] varchar(1000)
)
GO

CREATE TABLE [dbo].[UOM] (
	[IDUOM] int not null primary key,
	[LIBELLE] varchar(1000),
	[COEF] decimal(18,4),
	[UNITEMESURE] varchar(1000),
	[DEFAUT] bit,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[UNITEPOIDS] (
	[ID] int not null primary key,
	[LIBELLE] varchar(1000)
)
GO

CREATE TABLE [dbo].[UOMPN] (
	[VALEUR] varchar(1000),
	[IDUOM] int,
	[IDREF] int,
	[DIVISIBLE] bit,
	[COEFBASE] decimal(18,4),
	[COEFUOM] decimal(18,4),
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[UTILISATEUR] (
	[IDUTILISATEUR] int not null primary key,
	[NOM] varchar(1000),
	[PRENOM] varchar(1000),
	[MAIL] varchar(1000),
	[LOGIN] varchar(1000),
	[PASSWORD] varchar(1000),
	[IDGROUPE] int,
	[PERSO] bit,
	[TAUX] bit,
	[ACTIVE] bit,
	[MENU] bit,
	[COMMERCIAL] bit,
	[COMMISSION] decimal(18,4),
	[USER] int,
	[DATE] datetime,
	[SESSIONID] int,
	[LASTSESSIONCHECK] datetime
)
GO

CREATE TABLE [dbo].[UTILISATEURSITE] (
	[IDUTILISATEUR] int,
	[IDSITE] int
)
GO

CREATE TABLE [dbo].[VALEURCARACT] (
	[IDVALEURCARACT] int not null primary key,
	[LIBELLE] varchar(1000),
	[CARACT] varchar(1000),
	[IDCARACT] int,
	[DATE] datetime,
	[USER] int
)
GO

CREATE TABLE [dbo].[VERSIONBDD] (
	[BDDVERSION] varchar(50),
	[BDDDATE] datetime
)
GO

CREATE TABLE [dbo].[VERSIONCSV] (
	[IDVERSIONCSV] int not null primary key,
	[DATEVERSION] datetime,
	[IDPARAMTRANS] int
)
GO

CREATE TABLE [dbo].[WEB_STOREACCESSBYCUSTOMER] (
	[IDTIERS_CUSTOMER] int references tiers(idtiers),
	[IDTIERS_STORE] int references tiers(idtiers)
)
GO

CREATE TABLE [dbo].[WO] (
	[IDWO] int not null primary key,
	[DATEDEADLINE] datetime,
	[DATEEXP] datetime,
	[DATEMANUF] datetime,
	[DATEWO] datetime,
	[DATE] datetime,
	[IDKIT] int,
	[IDNUMDOC] int,
	[IDSITE] int,
	[USER] int
)
GO

-- Late purchase-order lines with their justification (grid 2117 edits it).
CREATE TABLE [dbo].[LGNCMDFOUR_DELAY] (
	[ID] int identity(1,1) not null primary key,
	[IDLGNCMDFOUR] int,
	[DELAY_JUSTIFIED] bit,
	[COMMENT] varchar(8000),
	[USER] int,
	[DATE] datetime
)
GO

-- Repair and exchange windows: the header and line tables take their ids from the database (the
-- grids of CDataSetAdapter insert without the id and read it back by @@identity), and the document tables get
-- the columns of the typed DataSets that their grids save and load (grids 2009-2066 of 05_seed.sql).
CREATE TABLE [dbo].[EXC_INFOSTRANSITAIRECMDFOUR] (
	[ID] int identity(1,1) primary key,
	[IDDOCPARENT] int,
	[IDTIERS_TRANSITAIRE] int,
	[NOMSITE] varchar(1000),
	[ADRESSE1] varchar(1000),
	[ADRESSE2] varchar(1000),
	[ADRESSE3] varchar(1000),
	[ZC] varchar(1000),
	[TEL] varchar(1000),
	[FAX] varchar(1000),
	[MAIL] varchar(1000),
	[VILLE] varchar(1000),
	[ETAT] varchar(1000),
	[IDPAYS] int,
	[PAYS] varchar(1000),
	[COMPTE] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO
ALTER TABLE [dbo].[REP_CMDCLIENT] ADD [IDNUMDOC] int, [IDUSER_STATUT] int, [IDBANETTE] int, [IDFORMAT] int, [COMMENTAIRE] varchar(1000), [DATERECEPTIONCMD] datetime, [USER_DOC] varchar(1000), [CRITICITE] varchar(1000), [STATUT] varchar(1000), [USER_STATUT] varchar(1000), [BANETTE] varchar(1000), [BANETTEDESCRIPTION] varchar(1000), [IDCHOIXCLIENT] int, [IDUSER_DOC] int, [QUOTE] varchar(1000), [CUST_ACKNOWLEDGMENT] varchar(1000), [DSToRepairShop] bit, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_LGNCMDCLIENT] ADD [IDCOND] int, [IDINCOTERM] int, [IDREPAIRSTATION] int, [DROPSHIP] bit, [PRIXUNITA] decimal(18,4), [COMMENTAIRE] varchar(1000), [REPAIRLEADTIME] int, [PN] varchar(1000), [DESCRIPTION] varchar(1000), [MISCCOSTS] decimal(18,4), [QTYRECEIVED] int, [TOTALSELLINGPRICE] int, [QTYDELIVERED] int, [MARKUP] int, [SNAttendu] varchar(1000), [REASONFORREMOVAL] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_CONTACTCMDCLIENT] ADD [ID] int, [IDCONTACTORIGINE] int, [IDPAYS] int, [IDTIERS] int, [IDSITE] int, [IDDEPARTEMENT] int, [NOM] varchar(1000), [PRENOM] varchar(1000), [MOBILE] varchar(1000), [TEL] varchar(1000), [DOMICILE] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [FONCTION] varchar(1000), [SITA] varchar(1000), [NOTE] varchar(1000), [DEFAUT] bit, [DEPARTEMENT] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSDELIVERYCMDCLIENT] ADD [IDTable] int, [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSINVOICECMDCLIENT] ADD [IDTable] int, [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSTRANSITAIRECMDCLIENT] ADD [ID] int, [IDTIERS_TRANSITAIRE] int, [ETAT] varchar(1000), [PAYS] varchar(1000), [COMPTE] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSREPAIRCMDCLIENT] ADD [IDTable] int, [NOMSITE] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [IDPAYS] int, [TEL] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSENVOICMDCLIENT] ADD [ID] int, [IDOPERATEUR] int, [METHODE] varchar(1000), [AUTRE] varchar(1000), [DATEENVOI] datetime, [REMARQUE] varchar(1000), [NUMVERSION] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_CMDFOUR] ADD [IDNUMDOC] int, [IDMODEPAIEMENT] int, [IDDELAISPAIEMENT] int, [IDTVA] int, [IDDEVISE] int, [COMMENTAIRE] varchar(1000), [REFREPAIRSHOP] varchar(1000), [ACCUSERECE] bit, [DATEACCRECE] datetime, [DATELIMITE] datetime, [DATEECHEANCE] datetime, [DATECLOTURE] datetime, [IDUSER_DOC] int, [IDUSER_STATUT] int, [user_doc] varchar(1000), [user_statut] varchar(1000), [IDFORMAT] varchar(1000), [STATUT] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_LGNCMDFOUR] ADD [RANG] int, [IDCOND] int, [IDDEPOTRECE] int, [IDINCOTERM] int, [QTYTOREPAIR] decimal(18,4), [PRIXUNIT] decimal(18,4), [DELAIS] int, [COMMENTAIRE] varchar(1000), [pn] varchar(1000), [DESCRIPTION] varchar(1000), [QTYENVOYE] decimal(18,4), [QTYRECEIVED] int, [EXCHANGERATEDATE] datetime, [REASONFORREMOVAL] varchar(1000), [WARRANTY_MONTH] int, [WARRANTY_HOUR] int, [WARRANTY_CYCLE] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_CONTACTCMDFOUR] ADD [ID] int, [IDCONTACTORIGINE] int, [IDPAYS] int, [IDTIERS] int, [IDSITE] int, [IDDEPARTEMENT] int, [NOM] varchar(1000), [PRENOM] varchar(1000), [MOBILE] varchar(1000), [TEL] varchar(1000), [DOMICILE] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [FONCTION] varchar(1000), [SITA] varchar(1000), [NOTE] varchar(1000), [DEFAUT] bit, [DEPARTEMENT] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSDELIVERYCMDFOUR] ADD [IDTable] int, [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSINVOICECMDFOUR] ADD [IDTable] int, [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSTRANSITAIRECMDFOUR] ADD [ID] int, [IDTIERS_TRANSITAIRE] int, [NOMSITE] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [TEL] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [IDPAYS] int, [PAYS] varchar(1000), [COMPTE] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSREPAIRCMDFOUR] ADD [IDTable] int, [NOMSITE] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [IDPAYS] int, [TEL] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_INFOSENVOICMDFOUR] ADD [ID] int, [IDOPERATEUR] int, [METHODE] varchar(1000), [AUTRE] varchar(1000), [DATEENVOI] datetime, [REMARQUE] varchar(1000), [NUMVERSION] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_CMDCLIENT] ADD [IDNUMDOC] int, [IDBANETTE] int, [IDUSER_DOC] int, [IDUSER_STATUT] int, [COMMENT] varchar(1000), [DATERECEPTIONCMD] datetime, [DSTOFOUR] bit, [CRITICITE] varchar(1000), [STATUT] varchar(1000), [USER_DOC] varchar(1000), [USER_STATUT] varchar(1000), [BANETTE] varchar(1000), [IDFORMAT] int, [CUST_ACKNOWLEDGEMENT] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_LGNCMDCLIENT] ADD [IDREF] int, [IDDEVISEA] int, [IDINCOTERM] int, [IDTIERS_FOUR] int, [IDREPAIRTYPE] int, [PRIXUNITA] decimal(18,4), [COMMENT] varchar(1000), [LEADTIME_RETURNFROMCUSTOMER] int, [SNATTENDU] varchar(1000), [PN] varchar(1000), [DESCRIPTION] varchar(1000), [IDLGNE] int, [IDCOND] int, [CONDITION] varchar(1000), [LEADTIME_SENDTOCUSTOMER] int, [NBLATE] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_CONTACTCMDCLIENT] ADD [ID] int, [IDCONTACTORIGINE] int, [IDPAYS] int, [IDTIERS] int, [IDSITE] int, [IDDEPARTEMENT] int, [NOM] varchar(1000), [PRENOM] varchar(1000), [MOBILE] varchar(1000), [TEL] varchar(1000), [DOMICILE] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [FONCTION] varchar(1000), [SITA] varchar(1000), [NOTE] varchar(1000), [DEFAUT] bit, [DEPARTEMENT] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_INFOSDELIVERYCMDCLIENT] ADD [IDTable] int, [ETAT] varchar(1000), [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_INFOSINVOICECMDCLIENT] ADD [IDTable] int, [ETAT] varchar(1000), [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_INFOSTRANSITAIRECMDCLIENT] ADD [ID] int, [IDTIERS_TRANSITAIRE] int, [ETAT] varchar(1000), [PAYS] varchar(1000), [COMPTE] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_INFOSREPAIRCMDCLIENT] ADD [IDTable] int, [NOMSITE] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [IDPAYS] int, [TEL] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_INFOSENVOICMDCLIENT] ADD [ID] int, [IDOPERATEUR] int, [METHODE] varchar(1000), [AUTRE] varchar(1000), [DATEENVOI] datetime, [REMARQUE] varchar(1000), [NUMVERSION] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_CMDFOUR] ADD [IDNUMDOC] int, [IDMODEPAIEMENT] int, [IDDELAISPAIEMENT] int, [IDTVA] int, [IDDEVISE] int, [COMMENT] varchar(1000), [REFFOUR] varchar(1000), [DATELIMITE] datetime, [DATEECHEANCE] datetime, [IDUSER_DOC] int, [IDUSER_STATUT] int, [user_doc] varchar(1000), [user_statut] varchar(1000), [IDFORMAT] int, [CRITICITE] varchar(1000), [STATUT] varchar(1000), [ISLINKEDWITHECR] bit, [ACKRECEIVED] bit, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_LGNCMDFOUR] ADD [IDREF] int, [IDCOND] int, [IDDEPOTRECE] int, [IDINCOTERM] int, [COMMENT] varchar(1000), [EXCHANGERATEDATE] datetime, [PN] varchar(1000), [DESCRIPTION] varchar(1000), [IDCONDRECEIVING] int, [EXPECTEDSERIAL] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_CONTACTCMDFOUR] ADD [ID] int, [IDCONTACTORIGINE] int, [IDPAYS] int, [IDTIERS] int, [IDSITE] int, [IDDEPARTEMENT] int, [NOM] varchar(1000), [PRENOM] varchar(1000), [MOBILE] varchar(1000), [TEL] varchar(1000), [DOMICILE] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [FONCTION] varchar(1000), [SITA] varchar(1000), [NOTE] varchar(1000), [DEFAUT] bit, [DEPARTEMENT] varchar(1000), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_INFOSDELIVERYCMDFOUR] ADD [IDTable] int, [NOMSITE] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [IDPAYS] int, [TEL] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_INFOSINVOICECMDFOUR] ADD [IDTable] int, [NOMSITE] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [IDPAYS] int, [TEL] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_INFOSREPAIRCMDFOUR] ADD [IDTable] int, [NOMSITE] varchar(1000), [ADRESSE1] varchar(1000), [ADRESSE2] varchar(1000), [ADRESSE3] varchar(1000), [ZC] varchar(1000), [VILLE] varchar(1000), [ETAT] varchar(1000), [IDPAYS] int, [TEL] varchar(1000), [FAX] varchar(1000), [MAIL] varchar(1000), [pays] varchar(1000), [ID] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_INFOSENVOICMDFOUR] ADD [ID] int, [IDOPERATEUR] int, [METHODE] varchar(1000), [AUTRE] varchar(1000), [DATEENVOI] datetime, [REMARQUE] varchar(1000), [NUMVERSION] int, [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[SCRAP] ADD [IDDEVISE] int, [FRAIS] decimal(18,4), [LINK] varchar(1000), [DATESCRAP] datetime, [COMMENTAIRE] varchar(1000), [USER] int, [DATE] datetime
GO
CREATE TABLE [dbo].[CERTIF_REP_LGNCMDCLIENT] (
	[ID] int identity(1,1) primary key,
	[IDDOCPARENT] int,
	[IDCERTIF] int,
	[IDTIERS_FOUR] int,
	[IDTRACE] int,
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO
CREATE TABLE [dbo].[CERTIF_REP_LGNCMDFOUR] (
	[ID] int identity(1,1) primary key,
	[IDDOCPARENT] int,
	[IDCERTIF] int,
	[IDTIERS_FOUR] int,
	[IDTRACE] int,
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO
CREATE TABLE [dbo].[CERTIF_EXC_LGNCMDCLIENT] (
	[ID] int identity(1,1) primary key,
	[IDDOCPARENT] int,
	[IDCERTIF] int,
	[IDTIERS_FOUR] int,
	[IDTRACE] int,
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO
CREATE TABLE [dbo].[CERTIF_EXC_LGNCMDFOUR] (
	[ID] int identity(1,1) primary key,
	[IDDOCPARENT] int,
	[IDCERTIF] int,
	[IDTIERS_FOUR] int,
	[IDTRACE] int,
	[TRACKINGNUMBER] varchar(1000),
	[DATECERTIF] datetime,
	[FICHIER] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO
-- Costs of the line (CFraisManager.save and load).
ALTER TABLE [dbo].[REP_FRAISLGNCMDCLIENT] ADD [IDFRAIS] int, [IDDEVISE] int, [VALEUR] decimal(18,4), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[REP_FRAISLGNCMDFOUR] ADD [IDFRAIS] int, [IDDEVISE] int, [VALEUR] decimal(18,4), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_FRAISLGNCMDCLIENT] ADD [IDFRAIS] int, [IDDEVISE] int, [VALEUR] decimal(18,4), [USER] int, [DATE] datetime
GO
ALTER TABLE [dbo].[EXC_FRAISLGNCMDFOUR] ADD [IDFRAIS] int, [IDDEVISE] int, [VALEUR] decimal(18,4), [USER] int, [DATE] datetime
GO

-- Third parties, sites, stores, PN and kits
-- Print details of a site (grid 2097: CSite.getGeneralInfos/saveInfosPrint, DTS_Infossite_Print), one row a site.
CREATE TABLE [dbo].[INFOSSITE_PRINT] (
	[ID] int not null identity(1,1) primary key,
	[IDTIERS] int,
	[CAPITAL] varchar(1000),
	[VAT] varchar(1000),
	[SIRET] varchar(1000),
	[MANDATAIRE] varchar(1000),
	[USER] int,
	[DATE] datetime
)
GO

-- Work orders: a kit (KIT, one row a part of the kit IDKIT) is built by a work order, whose header
-- (grid 2074 of CWorkOrder, its id read back by @@identity) takes the columns of DTS_WO.TBL_KIT_WORKORDER.
ALTER TABLE [dbo].[KIT_WORKORDER] ADD [IDREF] int, [IDTIERS_STORE] int, [IDUOM] int, [IDDEVISE] int, [IDCOND] int, [IDUSER_DOC] int, [IDNUMDOC] int, [IDFORMAT] int, [QTY] decimal(18,4), [UNITPRICE] decimal(18,4), [DATE_CREATION] datetime, [DATE_DEADLINE] datetime, [DATE_MANUF] datetime, [DATE_EXP] datetime, [USER] int, [DATE] datetime
GO
