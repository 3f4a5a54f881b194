-- SPM database schema, version 2.6.1.3: views, in dependency order.

-- Views that the code (and the updater's own views and procedures) read and that nothing defines:
-- written from the columns their callers read back, in their plainest working form.

-- Receipt lines taken into stock / issue lines taken out of stock (selected lines).
CREATE VIEW [dbo].[LGNESEL] AS
SELECT LGNE.* FROM LGNE WHERE LGNE.SELECTION = 1
GO

CREATE VIEW [dbo].[LGNSSEL] AS
SELECT LGNS.* FROM LGNS WHERE LGNS.SELECTION = 1
GO

-- Stock per receipt line still in stock: received quantity less what left through ES/LGNS, and what is reserved.
CREATE VIEW [dbo].[LGNESTOCK] AS
SELECT * FROM (SELECT LGNESEL.IDLGNE, LGNESEL.IDRECE, LGNESEL.IDREF, LGNESEL.IDDEPOT, LGNESEL.IDCOND, LGNESEL.IDUOM, LGNESEL.IDDEVISE, LGNESEL.PRIX, LGNESEL.QTE,
	LGNESEL.IDLGNCMDFOUR, LGNESEL.DISCREPANCY, LGNESEL.SN, LGNESEL.BN, LGNESEL.IDLOCALISATION,
	LGNESEL.QTEUOMBASE - ISNULL((SELECT SUM(LGNSSEL.QTEUOMBASE) FROM ES INNER JOIN LGNSSEL ON LGNSSEL.IDLGNS = ES.IDLGNS WHERE ES.IDLGNE = LGNESEL.IDLGNE), 0) AS QTEUOMBASE
FROM LGNESEL) s
WHERE s.QTEUOMBASE > 0
GO

CREATE VIEW [dbo].[LGNEDISPO] AS
SELECT s.IDLGNE, s.IDRECE, s.IDREF, s.IDDEPOT, s.IDCOND, s.IDUOM, s.IDDEVISE, s.PRIX, s.QTE, s.IDLGNCMDFOUR, s.DISCREPANCY, s.SN, s.BN, s.IDLOCALISATION,
	(SELECT TOP 1 CERTIF_LGNE.IDCERTIF FROM CERTIF_LGNE WHERE CERTIF_LGNE.IDDOCPARENT = s.IDLGNE) AS IDCERTIF,
	s.QTEUOMBASE AS QTESTOCKUOMBASE,
	ISNULL((SELECT SUM(RESESTOCK.QTEUOMBASE) FROM RESESTOCK WHERE RESESTOCK.IDLGNE = s.IDLGNE), 0) AS QTERESERVEUOMBASE,
	s.QTEUOMBASE - ISNULL((SELECT SUM(RESESTOCK.QTEUOMBASE) FROM RESESTOCK WHERE RESESTOCK.IDLGNE = s.IDLGNE), 0) AS QTEDISPOUOMBASE,
	0 AS QTEUOMBASETORECEIVE,
	s.QTEUOMBASE AS QTESTOCK,
	s.QTEUOMBASE - ISNULL((SELECT SUM(RESESTOCK.QTEUOMBASE) FROM RESESTOCK WHERE RESESTOCK.IDLGNE = s.IDLGNE), 0) AS QTEDISPO
FROM LGNESTOCK s
GO

CREATE VIEW [dbo].[LGNEDISPOONLY] AS
SELECT * FROM LGNEDISPO WHERE QTEDISPOUOMBASE > 0
GO

CREATE VIEW [dbo].[LGNEDISPOCONFORME] AS
SELECT * FROM LGNEDISPO WHERE ISNULL(DISCREPANCY, 0) = 0
GO

CREATE VIEW [dbo].[LGNESTOCKCONFORME] AS
SELECT * FROM LGNESTOCK WHERE ISNULL(DISCREPANCY, 0) = 0
GO

CREATE VIEW [dbo].[DETAILSTOCKPARLGNE] AS
SELECT s.IDLGNE, s.IDRECE, s.IDREF, s.IDDEPOT, s.IDCOND, s.IDUOM, s.IDDEVISE, s.PRIX, s.QTE, s.IDLGNCMDFOUR, s.DISCREPANCY, s.SN, s.BN,
	s.QTEUOMBASE, LGNE.SELECTION, LGNE.AVAILABLEFORSALE
FROM LGNESTOCK s INNER JOIN LGNE ON LGNE.IDLGNE = s.IDLGNE
GO

CREATE VIEW [dbo].[DETAILSTOCKPARLGNE_PNINFO_SUBLINE] AS
SELECT d.IDREF, d.IDLGNE, d.IDLGNE AS IDLIGNEENTREE, DEPOT.IDTIERS_SITEPROP AS IDSITE, d.IDDEPOT, DEPOT.CODE AS DEPOT, d.SN, d.BN, d.QTEUOMBASE, COND.LIBELLE AS COND
FROM DETAILSTOCKPARLGNE d LEFT JOIN DEPOT ON DEPOT.IDTIERS = d.IDDEPOT LEFT JOIN COND ON COND.IDCOND = d.IDCOND
GO

-- One row per site of the depots (CPN.getInfosStock relates the depots to it by IDSITE).
CREATE VIEW [dbo].[DETAILSTOCKPARLGNE_PNINFO_SUBTOTAL] AS
SELECT d.IDREF, DEPOT.IDTIERS_SITEPROP AS IDSITE, SUM(d.QTEUOMBASE) AS QTEUOMBASE
FROM DETAILSTOCKPARLGNE d LEFT JOIN DEPOT ON DEPOT.IDTIERS = d.IDDEPOT GROUP BY d.IDREF, DEPOT.IDTIERS_SITEPROP
GO

-- Reserved quantity per requisition line.
CREATE VIEW [dbo].[QUANTITERESERVE] AS
SELECT IDLGNCMDCLIENT, SUM(QTEUOMBASE) AS QTERESERVEUOMBASE FROM RESESTOCK GROUP BY IDLGNCMDCLIENT
GO

-- Stock totals per PN.
CREATE VIEW [dbo].[VSTOCK_TOTAL] AS
SELECT IDREF, SUM(QTESTOCK) AS QTESTOCK, SUM(QTERESE) AS QTERESE, SUM(QTECMD) AS QTECMD, SUM(QTESTOCK) - SUM(QTERESE) AS QTEDIS
FROM STOCK GROUP BY IDREF
GO

-- Available stock per PN and site (the site of the receipt).
CREATE VIEW [dbo].[LIGNEDISPOPARDEFAUT] AS
SELECT d.IDREF, RECE.IDSITE, d.IDLGNE, d.IDDEPOT, d.IDCOND, d.IDUOM, d.IDDEVISE, d.PRIX, d.SN, d.BN, d.QTESTOCKUOMBASE, d.QTERESERVEUOMBASE, d.QTEDISPOUOMBASE
FROM LGNEDISPO d INNER JOIN RECE ON RECE.IDRECE = d.IDRECE
GO

-- Depots and sites: RELATIONTIERS links a site (IDTIERS1) to a depot (IDTIERS2).
CREATE VIEW [dbo].[V_RELATION_SITE_DEPOT] AS
SELECT IDTIERS1 AS IDTIERS_SITE, IDTIERS2 AS IDTIERS_DEPOT, DEFAUT FROM RELATIONTIERS
GO

-- Columns in the order RSCache.getDepot renames them (depot, code, name, site, default depot of the site, code + name).
CREATE VIEW [dbo].[VCACHE_DEPOT] AS
SELECT DEPOT.IDTIERS, TIERS.CODE, TIERS.NOM, DEPOT.IDTIERS_SITEPROP AS IDSITE, ISNULL(RELATIONTIERS.DEFAUT, 0) AS DEFAUT, TIERS.CODE + ' ' + TIERS.NOM AS CODENAME
FROM DEPOT INNER JOIN TIERS ON TIERS.IDTIERS = DEPOT.IDTIERS
LEFT JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = DEPOT.IDTIERS AND RELATIONTIERS.IDTIERS1 = DEPOT.IDTIERS_SITEPROP AND RELATIONTIERS.TYPE = 'D'
GO

-- CComboOutletStoreManager and FRM_Inventory keep the stores of an outlet by IDTIERS_OUTLET (site-store relation), IDTIERS_SITEPROP and DEFAUT.
CREATE VIEW [dbo].[VDEPOT_LIST] AS
SELECT DEPOT.IDTIERS AS ID, TIERS.CODE, TIERS.NOM, TIERS.CODE + ' ' + TIERS.NOM AS CODENAME, DEPOT.IDTIERS_SITEPROP AS IDSITE,
	DEPOT.IDTIERS, r.IDTIERS1 AS IDTIERS_OUTLET, DEPOT.IDTIERS_SITEPROP, ISNULL(r.DEFAUT, 0) AS DEFAUT
FROM DEPOT INNER JOIN TIERS ON TIERS.IDTIERS = DEPOT.IDTIERS LEFT JOIN RELATIONTIERS r ON r.IDTIERS2 = DEPOT.IDTIERS AND r.TYPE = 'D'
GO

-- Bin numbers of a depot with the stock held and still to receive in them, the PN and store they are given to,
-- and whether they are used (stock held or to receive: FRM_BinNumberManagement keeps used bins).
CREATE VIEW [dbo].[VDETAILBINNUMBER] AS
SELECT LOCALISATION.IDLOCALISATION, LOCALISATION.LIBELLE, STOCK.IDDEPOT, STOCK.IDREF,
	STOCK.QTESTOCK AS QTEUOMBASE_STOCK, STOCK.QTECMD AS QTEUOMBASE_TORECEIVE, TIERS.NOM AS LIBELLE_DEPOT, REF.PN,
	CASE WHEN ISNULL(STOCK.QTESTOCK, 0) > 0 OR ISNULL(STOCK.QTECMD, 0) > 0 THEN 1 ELSE 0 END AS USED
FROM LOCALISATION LEFT JOIN STOCK ON STOCK.IDLOCALISATION = LOCALISATION.IDLOCALISATION
	LEFT JOIN TIERS ON TIERS.IDTIERS = STOCK.IDDEPOT LEFT JOIN REF ON REF.IDREF = STOCK.IDREF
GO

-- Users for the lists (operators).
CREATE VIEW [dbo].[VUSER_LIST] AS
SELECT IDUTILISATEUR AS ID, PRENOM + ' ' + NOM AS LIBELLE FROM UTILISATEUR
GO

-- Documents with the columns their lists read.
CREATE VIEW [dbo].[VCMDCLIENT] AS
SELECT CMDCLIENT.*, CASE WHEN EXISTS (SELECT 1 FROM INFOSSITE WHERE INFOSSITE.IDTIERS = CMDCLIENT.IDCLIENT) THEN 1 ELSE 0 END AS FLAGINTERSITE
FROM CMDCLIENT
GO

CREATE VIEW [dbo].[VCMDFOUR] AS
SELECT CMDFOUR.*, CASE WHEN EXISTS (SELECT 1 FROM INFOSSITE WHERE INFOSSITE.IDTIERS = CMDFOUR.IDFOUR) THEN 1 ELSE 0 END AS INTERSITE
FROM CMDFOUR
GO

-- Origin of a requisition: the customer, or the outlet when the order comes from another site.
CREATE VIEW [dbo].[VCMDCLIENT_ORIGINE] AS
SELECT CMDCLIENT.IDCMDCLIENT, CMDCLIENT.IDCLIENT, CMDCLIENT.IDCMDCLIENT AS IDCMDCLIENT_ORIGINE, CMDCLIENT.NUMDOC AS NUMDOC_ORIGINE,
	CMDCLIENT.REFCLIENT AS REFCLIENT_ORIGINE, CMDCLIENT.IDCRITICITE AS CRITICITE_ORIGINE, TIERS.CODE AS CODE_ORIGINE, TIERS.NOM AS NOM_ORIGINE,
	CASE WHEN EXISTS (SELECT 1 FROM INFOSSITE WHERE INFOSSITE.IDTIERS = CMDCLIENT.IDCLIENT) THEN 1 ELSE 0 END AS INTERSITE,
	CASE WHEN EXISTS (SELECT 1 FROM LGNCMDCLIENT WHERE LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT AND LGNCMDCLIENT.DROPSHIPMENT = 1) THEN 1 ELSE 0 END AS DROPSHIP
FROM CMDCLIENT LEFT JOIN TIERS ON TIERS.IDTIERS = CMDCLIENT.IDCLIENT
GO

CREATE VIEW [dbo].[VEXP] AS
SELECT EXP.*, CMDCLIENT.IDCLIENT, CMDCLIENT.NUMDOC AS CMDCLIENT, TC.CODE AS CODECLIENT, TC.NOM AS NOMCLIENT, TT.CODE AS CODETRANS, TT.NOM AS NOMTRANS,
	CASE WHEN EXISTS (SELECT 1 FROM INFOSSITE WHERE INFOSSITE.IDTIERS = CMDCLIENT.IDCLIENT) THEN 1 ELSE 0 END AS FLAGINTERSITE,
	0 AS ISDROPSHIP, CAST(NULL AS varchar(1000)) AS DOCEXPORT
FROM EXP LEFT JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = EXP.IDCMDCLIENT LEFT JOIN TIERS TC ON TC.IDTIERS = CMDCLIENT.IDCLIENT LEFT JOIN TIERS TT ON TT.IDTIERS = EXP.IDTRANS
GO

CREATE VIEW [dbo].[VRECE] AS
SELECT RECE.*, CMDFOUR.NUMDOC AS CMDFOUR, TF.CODE AS CODEFOUR, TF.NOM AS NOMFOUR, TT.CODE AS CODETRANS, TT.NOM AS NOMTRANS,
	CASE WHEN CMDFOUR.DROPSHIPMENT = 1 THEN 1 ELSE 0 END AS ISDROPSHIP, CMDFOUR.DROPSHIPMENT
FROM RECE LEFT JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = RECE.IDCMDFOUR LEFT JOIN TIERS TF ON TF.IDTIERS = CMDFOUR.IDFOUR LEFT JOIN TIERS TT ON TT.IDTIERS = RECE.IDTRANS
GO

-- Requisition lines with their receipt lines (through the reservations).
CREATE VIEW [dbo].[VLGNCMDCLIENT_LGNE] AS
SELECT IDLGNCMDCLIENT, IDLGNE FROM RESESTOCK
GO

-- Quotation lines; PNDUSTOCK says whether the line comes from stock, IDCMDCLIENT the requisition made from it.
CREATE VIEW [dbo].[VLGNDEVISCLIENT] AS
SELECT LGNDEVISCLIENT.*, CASE WHEN LGNDEVISCLIENT.IDLGNE > 0 THEN 1 ELSE 0 END AS PNDUSTOCK,
	(SELECT TOP 1 LGNCMDCLIENT.IDCMDCLIENT FROM LGNCMDCLIENT WHERE LGNCMDCLIENT.IDLGNDEVISCLIENT = LGNDEVISCLIENT.IDLGNDEVISCLIENT) AS IDCMDCLIENT
FROM LGNDEVISCLIENT
GO

-- Work orders (kits assembled) with their kit and number.
CREATE VIEW [dbo].[VKIT] AS
SELECT DISTINCT KIT.IDKIT, REF.PN AS LIBELLEKIT FROM KIT INNER JOIN REF ON REF.IDREF = KIT.IDKIT
GO

CREATE VIEW [dbo].[VWO] AS
SELECT WO.*, REF.PN AS LIBELLEKIT, NUMDOC.LIBELLE AS LIBELLENUMDOC
FROM WO LEFT JOIN REF ON REF.IDREF = WO.IDKIT LEFT JOIN NUMDOC ON NUMDOC.IDNUMDOC = WO.IDNUMDOC
GO

CREATE VIEW [dbo].[VKIT_WORKORDER] AS
SELECT KIT_WORKORDER.*, (SELECT TOP 1 LGNCMDCLIENT.IDCMDCLIENT FROM LGNCMDCLIENT WHERE LGNCMDCLIENT.IDKIT_WORKORDER = KIT_WORKORDER.ID) AS IDCMDCLIENT
FROM KIT_WORKORDER
GO

-- Kits ordered on a work order and kits made (receipts of the work order).
CREATE VIEW [dbo].[VKIT_SYNTHESE] AS
SELECT KIT_WORKORDER.ID,
	(SELECT SUM(LGNCMDCLIENT.QTE) FROM LGNCMDCLIENT WHERE LGNCMDCLIENT.IDKIT_WORKORDER = KIT_WORKORDER.ID AND LGNCMDCLIENT.KIT = 1) AS NBKITORDERED,
	(SELECT SUM(LGNE.QTE) FROM LGNE INNER JOIN RECE ON RECE.IDRECE = LGNE.IDRECE WHERE RECE.IDKIT_WORKORDER = KIT_WORKORDER.ID) AS NBKITCREATED
FROM KIT_WORKORDER
GO

-- Work-order lines with their labels.
CREATE VIEW [dbo].[VLGNCMDCLIENTWO] AS
SELECT LGNCMDCLIENT.*, REF.PN AS LIBELLEPN, REF.SERIALISE, REF.SUIVIPEREMPTION, UOM.LIBELLE AS LIBELLEUOM, DEVISE.LIBELLE AS LIBELLEDEVISE,
	COND.LIBELLE AS LIBELLECOND, CAST(NULL AS varchar(1000)) AS LIBELLEORIGINE
FROM LGNCMDCLIENT LEFT JOIN REF ON REF.IDREF = LGNCMDCLIENT.IDREF LEFT JOIN UOM ON UOM.IDUOM = LGNCMDCLIENT.IDUOMV
	LEFT JOIN DEVISE ON DEVISE.IDDEVISE = LGNCMDCLIENT.IDDEVISEV LEFT JOIN COND ON COND.IDCOND = LGNCMDCLIENT.IDCOND
WHERE NOT LGNCMDCLIENT.IDWO IS NULL
GO

-- Quantity still to receive at the other site for a delivery between sites.
CREATE VIEW [dbo].[VLGNS_QTERECUE_INTERSITE] AS
SELECT LGNEXPCLIENT.IDEXP, SUM(LGNS.QTEUOMBASE) - ISNULL(SUM((SELECT SUM(LGNE.QTEUOMBASE) FROM SE INNER JOIN LGNE ON LGNE.IDLGNE = SE.IDLGNE WHERE SE.IDLGNS = LGNS.IDLGNS)), 0) AS QTEUOMBASE_ARECEVOIR
FROM LGNEXPCLIENT INNER JOIN LGNS ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS
GROUP BY LGNEXPCLIENT.IDEXP
GO

-- Invoice line -> receipt line (the invoiced issue line, through ES).
CREATE VIEW [dbo].[V_IDLGNE_FROM_IDLGNFACTURE] AS
SELECT LGNFACTURE.IDLGNFACTURE, ES.IDLGNE FROM LGNFACTURE INNER JOIN ES ON ES.IDLGNS = LGNFACTURE.IDLGN
GO

-- Repair orders: lines with their quantities, and the addresses.
CREATE VIEW [dbo].[VREP_LGNCMDCLIENT] AS
SELECT REP_LGNCMDCLIENT.*, (SELECT SUM(LGNE.QTE) FROM LGNE WHERE LGNE.IDREP_LGNCMDCLIENT = REP_LGNCMDCLIENT.ID) AS QTYRECEIVED
FROM REP_LGNCMDCLIENT
GO

-- The quantity to repair of a repair order line and the quantity sent to the shop (CDelivery.miseAJourStatutDNRO,
-- CReceipt.miseAJourStatutRFRO).
CREATE VIEW [dbo].[VREP_LGNCMDFOUR] AS
SELECT REP_LGNCMDFOUR.ID, REP_LGNCMDFOUR.IDDOCPARENT, REP_LGNCMDFOUR.IDREF, REP_LGNCMDFOUR.QTYTOREPAIR,
	ISNULL((SELECT SUM(LGNS.QTE) FROM LGNEXPCLIENT INNER JOIN LGNS ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS WHERE LGNEXPCLIENT.IDREP_LGNCMDFOUR = REP_LGNCMDFOUR.ID), 0) AS QTYENVOYE
FROM REP_LGNCMDFOUR
GO

-- Parts of a repair order line, reserved or sent to the shop (CReceipt.getInfosLigneFromRepOrd).
CREATE VIEW [dbo].[VREP_LGNCMDFOURRESE] AS
SELECT R.IDREP_LGNCMDFOUR, R.IDLGNE, LGNE.IDREF, LGNE.SN, LGNE.BN, LGNE.DATEFAB, LGNE.DATESORTIE, LGNE.DATEPEREMPTION
FROM (SELECT IDREP_LGNCMDFOUR, IDLGNE FROM RESESTOCK WHERE IDREP_LGNCMDFOUR > 0
	UNION SELECT LGNEXPCLIENT.IDREP_LGNCMDFOUR, ES.IDLGNE FROM LGNEXPCLIENT INNER JOIN ES ON ES.IDLGNS = LGNEXPCLIENT.IDLGNS WHERE LGNEXPCLIENT.IDREP_LGNCMDFOUR > 0) R
INNER JOIN LGNE ON LGNE.IDLGNE = R.IDLGNE
GO

CREATE VIEW [dbo].[VREP_REPAIRORDERINFOS_STOCK_PLUSENVOIS] AS
SELECT RESESTOCK.IDREP_LGNCMDFOUR, RESESTOCK.IDLGNE FROM RESESTOCK WHERE RESESTOCK.IDREP_LGNCMDFOUR > 0
UNION
SELECT LGNEXPCLIENT.IDREP_LGNCMDFOUR, ES.IDLGNE FROM LGNEXPCLIENT INNER JOIN ES ON ES.IDLGNS = LGNEXPCLIENT.IDLGNS WHERE LGNEXPCLIENT.IDREP_LGNCMDFOUR > 0
GO

CREATE VIEW [dbo].[VREP_INFOSDELIVERYCMDCLIENT] AS
SELECT i.*, i.IDDOCPARENT AS ID, PAYS.LIBELLE AS PAYS FROM REP_INFOSDELIVERYCMDCLIENT i LEFT JOIN PAYS ON PAYS.IDPAYS = i.IDPAYS
GO

CREATE VIEW [dbo].[VREP_INFOSDELIVERYCMDFOUR] AS
SELECT i.*, i.IDDOCPARENT AS ID, PAYS.LIBELLE AS PAYS FROM REP_INFOSDELIVERYCMDFOUR i LEFT JOIN PAYS ON PAYS.IDPAYS = i.IDPAYS
GO

CREATE VIEW [dbo].[VREP_INFOSINVOICECMDCLIENT] AS
SELECT i.*, i.IDDOCPARENT AS ID, PAYS.LIBELLE AS PAYS FROM REP_INFOSINVOICECMDCLIENT i LEFT JOIN PAYS ON PAYS.IDPAYS = i.IDPAYS
GO

CREATE VIEW [dbo].[VREP_INFOSINVOICECMDFOUR] AS
SELECT i.*, i.IDDOCPARENT AS ID, PAYS.LIBELLE AS PAYS FROM REP_INFOSINVOICECMDFOUR i LEFT JOIN PAYS ON PAYS.IDPAYS = i.IDPAYS
GO

-- Orders per PN (vendor side: purchase, repair, exchange orders; customer side: requisitions,
-- repair and exchange orders), one shape so that the updater's union views can join them, with the
-- columns that the PN window's PO and Requisition tabs read (FRM_PN, grids PN_VENDORORDERS, PN_CUSTORDERS).
CREATE VIEW [dbo].[VPN_LIST_VENDORORDER_REQ] AS
SELECT l.IDREF, c.IDCMDFOUR AS ID, c.NUMDOC, c.DATECMD, t.CODE + ' ' + t.NOM AS CODENAME, l.QTE, s.LIBELLE AS STATUT, u.LIBELLE AS UOM, co.LIBELLE AS CONDITION, l.PRIXUNIT AS PRIX, d.LIBELLE AS DEVISE
FROM LGNCMDFOUR l INNER JOIN CMDFOUR c ON c.IDCMDFOUR = l.IDCMDFOUR LEFT JOIN TIERS t ON t.IDTIERS = c.IDFOUR LEFT JOIN STATUT s ON s.IDSTATUT = c.IDSTATUT
	LEFT JOIN UOM u ON u.IDUOM = l.IDUOM LEFT JOIN COND co ON co.IDCOND = l.IDCOND LEFT JOIN DEVISE d ON d.IDDEVISE = l.IDDEVISE
GO

CREATE VIEW [dbo].[VPN_LIST_VENDORORDER_RRQ] AS
SELECT l.IDREF, c.ID, c.NUMDOC, c.DATECMD, t.CODE + ' ' + t.NOM AS CODENAME, CAST(1 AS decimal(18,4)) AS QTE, s.LIBELLE AS STATUT, CAST(NULL AS varchar(1000)) AS UOM, CAST(NULL AS varchar(1000)) AS CONDITION, ISNULL(l.PRIXLABOR, 0) + ISNULL(l.PRIXSPARES, 0) AS PRIX, d.LIBELLE AS DEVISE
FROM REP_LGNCMDFOUR l INNER JOIN REP_CMDFOUR c ON c.ID = l.IDDOCPARENT LEFT JOIN TIERS t ON t.IDTIERS = c.IDTIERS_REPAIRSHOP LEFT JOIN STATUT s ON s.IDSTATUT = c.IDSTATUT
	LEFT JOIN DEVISE d ON d.IDDEVISE = l.IDDEVISE
GO

CREATE VIEW [dbo].[VPN_LIST_VENDORORDER_EXC] AS
SELECT CAST(NULL AS int) AS IDREF, c.ID, c.NUMDOC, c.DATECMD, t.CODE + ' ' + t.NOM AS CODENAME, CAST(1 AS decimal(18,4)) AS QTE, s.LIBELLE AS STATUT, CAST(NULL AS varchar(1000)) AS UOM, CAST(NULL AS varchar(1000)) AS CONDITION, l.PRIXEXCHANGE AS PRIX, d.LIBELLE AS DEVISE
FROM EXC_LGNCMDFOUR l INNER JOIN EXC_CMDFOUR c ON c.ID = l.IDDOCPARENT LEFT JOIN TIERS t ON t.IDTIERS = c.IDTIERS_FOUR LEFT JOIN STATUT s ON s.IDSTATUT = c.IDSTATUT
	LEFT JOIN DEVISE d ON d.IDDEVISE = l.IDDEVISE
GO

CREATE VIEW [dbo].[VPN_LIST_CUSTOMERORDER_REQ] AS
SELECT l.IDREF, c.IDCMDCLIENT AS ID, c.NUMDOC, c.DATECMD, t.CODE + ' ' + t.NOM AS CODENAME, l.QTE, s.LIBELLE AS STATUT, u.LIBELLE AS UOM, co.LIBELLE AS CONDITION, l.PRIXUNITV, d.LIBELLE AS DEVISE, c.REFCLIENT
FROM LGNCMDCLIENT l INNER JOIN CMDCLIENT c ON c.IDCMDCLIENT = l.IDCMDCLIENT LEFT JOIN TIERS t ON t.IDTIERS = c.IDCLIENT LEFT JOIN STATUT s ON s.IDSTATUT = c.IDSTATUT
	LEFT JOIN UOM u ON u.IDUOM = l.IDUOMV LEFT JOIN COND co ON co.IDCOND = l.IDCOND LEFT JOIN DEVISE d ON d.IDDEVISE = l.IDDEVISEV
GO

CREATE VIEW [dbo].[VPN_LIST_CUSTOMERORDER_RRQ] AS
SELECT l.IDREF, c.ID, c.NUMDOC, c.DATECMD, t.CODE + ' ' + t.NOM AS CODENAME, l.QTYTOREPAIR AS QTE, s.LIBELLE AS STATUT, CAST(NULL AS varchar(1000)) AS UOM, CAST(NULL AS varchar(1000)) AS CONDITION, l.PRIXUNITV, d.LIBELLE AS DEVISE, c.REFCLIENT
FROM REP_LGNCMDCLIENT l INNER JOIN REP_CMDCLIENT c ON c.ID = l.IDDOCPARENT LEFT JOIN TIERS t ON t.IDTIERS = c.IDCLIENT LEFT JOIN STATUT s ON s.IDSTATUT = c.IDSTATUT
	LEFT JOIN DEVISE d ON d.IDDEVISE = l.IDDEVISEV
GO

CREATE VIEW [dbo].[VPN_LIST_CUSTOMERORDER_EXC] AS
SELECT CAST(NULL AS int) AS IDREF, c.ID, c.NUMDOC, c.DATECMD, t.CODE + ' ' + t.NOM AS CODENAME, CAST(1 AS decimal(18,4)) AS QTE, s.LIBELLE AS STATUT, CAST(NULL AS varchar(1000)) AS UOM, CAST(NULL AS varchar(1000)) AS CONDITION, l.PRIXUNITV, d.LIBELLE AS DEVISE, c.REFCUSTOMER AS REFCLIENT
FROM EXC_LGNCMDCLIENT l INNER JOIN EXC_CMDCLIENT c ON c.ID = l.IDDOCPARENT LEFT JOIN TIERS t ON t.IDTIERS = c.IDTIERS_CUSTOMER LEFT JOIN STATUT s ON s.IDSTATUT = c.IDSTATUT
	LEFT JOIN DEVISE d ON d.IDDEVISE = l.IDDEVISEV
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.0 (the last script that creates or alters it).
CREATE view [dbo].[VLIST_DEVISCLIENT]
AS
select d.iddevisclient,d.numdoc,d.idsite, site.nom as site ,d.idclient, client.code, client.nom
,refclient,operateur,d.idstatut, statut.libelle as statut
,d.idcriticite, criticite.libelle as criticite
,d.idbanette, b.libelle as banette,datedevis,expirydate
from devisclient d
left join tiers client on client.idtiers = d.idclient
left join tiers site on site.idtiers = d.idsite
left join statut on statut.idstatut = d.idstatut
left join criticite on criticite.idcriticite = d.idcriticite
left join banette b on b.idbanette = d.idbanette
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.0 (the last script that creates or alters it).
-- calcul pour la liste pour SPM WEB
CREATE view [dbo].[VLIST_AVAILABLE_PN]
as
select r.pn, min(d.libelle) as description, isnull(sum(qtedispouombase),0) as qte, min(uom.libelle) as uom, min(cond.libelle) as condition
from ref r
left join uom on uom.iduom = r.iduombase
left join description d on d.iddescription = r.iddescription
left join lgnedispoonly l on l.idref = r.idref
left join cond on cond.idcond = l.idcond
group by r.pn
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE view [dbo].[VTIERS] as 
select idtiers,iddevise,iddelaispaiement,idmodepaiement,code,nom,commentaire,[user],date,code + ' - ' + nom as codename from tiers
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.0 (the last script that creates or alters it).
CREATE view [dbo].[VPN_HISTORY]
as
select ls.IDREF, r.IDSITE, depot.idtiers as IDDEPOT, typee.idtypee as idtype, 1 as ENTREE, r.idrece as IDIO, dbo.get_order_id_from_idlgne(ls.idlgne) as IDCMD, depot.codename as DEPOT
,CASE WHEN r.DATERECE IS NULL THEN ls.DATE ELSE r.DATERECE END AS DATEHISTORY
 ,typee.libelle as TYPELGN,
SUM(ls.QTE) AS QTE, UOM.LIBELLE AS UOM, ls.PRIX, DEVISE.LIBELLE AS DEVISE, 
dbo.get_order_numdoc_from_idlgne(ls.idlgne) AS NUMDOCCMD, r.NUMDOC AS NUMERO, ls.SN, ls.BN, ls.INTERNALNUMBER
from lgnesel ls
left join vtiers depot on depot.idtiers = ls.iddepot
left join rece r on r.idrece = ls.idrece
left join lgncmdfour on lgncmdfour.idlgncmdfour = ls.idlgncmdfour
left join cmdfour cf on cf.idcmdfour = lgncmdfour.idcmdfour
left join uom on uom.iduom = ls.iduom
left join devise on devise.iddevise = ls.iddevise
left join typee on typee.idtypee = r.idtypee
GROUP BY ls.idlgne, ls.IDREF, r.idsite, depot.idtiers, r.IDRECE, depot.codename, cf.IDCMDFOUR, r.DATERECE, 
 typee.idtypee, CASE WHEN r.DATERECE IS NULL THEN ls.DATE ELSE r.DATERECE END, TYPEE.LIBELLE, UOM.LIBELLE, 
ls.PRIX, DEVISE.LIBELLE, cf.NUMDOC, r.NUMDOC ,ls.SN, ls.BN, ls.INTERNALNUMBER
union
SELECT lgnssel.IDREF, exp.IDSITE, tiers.idtiers as IDDEPOT, types.idtypes as idtype, 0 AS ENTREE, exp.IDEXP AS IDIO, dbo.get_order_id_from_idexp(exp.idexp) AS IDCMD, TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, 
 CASE WHEN EXP.DATEEXP IS NULL THEN LGNSSEL.DATE ELSE EXP.DATEEXP END AS DATEHISTORY, TYPES.LIBELLE AS TYPELGN, 
SUM(LGNSSEL.QTE) AS QTE, UOM.LIBELLE AS UOM, LGNCMDCLIENT.PRIXUNITV, DEVISE.LIBELLE AS DEVISE, 
dbo.get_order_numdoc_from_idexp(exp.idexp) AS NUMDOCCMD, EXP.NUMDOC AS NUMERO, lgne.SN, lgne.BN, lgne.INTERNALNUMBER
FROM LGNSSEL 
LEFT JOIN ES ON LGNSSEL.IDLGNS = ES.IDLGNS 
LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE 
LEFT JOIN LGNEXPCLIENT ON LGNSSEL.IDLGNS = LGNEXPCLIENT.IDLGNS 
LEFT JOIN LGNCMDCLIENT ON LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT 
LEFT JOIN TIERS ON LGNE.IDDEPOT = TIERS.IDTIERS 
LEFT JOIN UOM ON LGNSSEL.IDUOM = UOM.IDUOM 
LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP 
LEFT JOIN TYPES ON LGNSSEL.IDTYPES = TYPES.IDTYPES 
LEFT JOIN DEVISE ON LGNCMDCLIENT.IDDEVISEV = DEVISE.IDDEVISE 
LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT 
GROUP BY lgnssel.IDREF, exp.idsite, tiers.idtiers, EXP.IDEXP, CMDCLIENT.IDCMDCLIENT, TIERS.CODE + ' - ' + TIERS.NOM, EXP.DATEEXP, 
types.idtypes, CASE WHEN EXP.DATEEXP IS NULL THEN LGNSSEL.DATE ELSE EXP.DATEEXP END, TYPES.LIBELLE, 
UOM.LIBELLE, LGNCMDCLIENT.PRIXUNITV, DEVISE.LIBELLE, CMDCLIENT.NUMDOC, EXP.NUMDOC, lgne.SN, lgne.BN, lgne.INTERNALNUMBER
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.70.4 (the last script that creates or alters it).
-- version  2.1.70.4
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		insert into exclusivite_client select c.idtiers, s.idtiers from infosclient c
--		cross join infossite s
--	end
--go

CREATE view [dbo].[VLIST_RECE]
as
SELECT IDRECE, AUTOGENERATE , NUMDOC, ISDROPSHIP, CODEFOUR, NOMFOUR, CODETRANS, NOMTRANS, CMDFOUR
, AWB, IM4IM5, vrece.IDCRITICITE, criticite.libelle as CRITICITE, DATERECE , DATEDOCDOUANE,typee.libelle as TYPEE
FROM VRECE   
left join criticite on criticite.idcriticite = vrece.idcriticite
left join typee on typee.idtypee = vrece.idtypee
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.70.4 (the last script that creates or alters it).
CREATE view [dbo].[VLIST_DELIVERY]
as
SELECT IDEXP, NUMDOC, ISDROPSHIP, FLAGINTERSITE, CODECLIENT, NOMCLIENT, CODETRANS, NOMTRANS, 
CMDCLIENT, AWB, DOCEXPORT, DATEEXP, DATEDOCDOUANE, DATEHANDDELIVERED, DATECOLLECTEDBYFA, DATESHIPPED
, types.libelle as TYPES
, IDCLIENT -- IDCLIENT: read by the delivery code (select idclient from vlist_delivery)
, IDSITE, IDPACKINGLIST -- and, with SHIPDATE (as VEXP_SHIPDATE gives it), by the packing list's delivery picker (CListInfos_Delivery)
, case when DATECOLLECTEDBYFA is null then case when DATESHIPPED is null then DATEHANDDELIVERED else DATESHIPPED end else DATECOLLECTEDBYFA end as SHIPDATE
FROM VEXP
left join types on types.idtypes = vexp.idtypes
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.3.1 (the last script that creates or alters it).
CREATE     VIEW [dbo].[VLGNCMDFOUR]
AS
select lgncmdfour.*,
(	select isnull(sum(isnull(LGNESEL.QTEUOMBASE,0)),0) from LGNESEL
	where LGNESEL.IDLGNCMDFOUR=lgncmdfour.IDLGNCMDFOUR and LGNESEL.discrepancy=0
)*isnull(uompn.valeur,1) as QTERECEIVED
,/*JDOE_14JAN09 v2.2.3.1 pour le barometre et le reminder, on a besoin de voir la qté reçue avec/sans les discrepancy*/
(	select isnull(sum(isnull(LGNESEL.QTEUOMBASE,0)),0) from LGNESEL
	where LGNESEL.IDLGNCMDFOUR=lgncmdfour.IDLGNCMDFOUR
)*isnull(uompn.valeur,1) as QTERECEIVED_include_DISCREPANCY
,
isnull(QTE,0)-(select isnull(sum(isnull(LGNESEL.QTEUOMBASE,0)),0) from LGNESEL
where LGNESEL.IDLGNCMDFOUR=lgncmdfour.IDLGNCMDFOUR and LGNESEL.DISCREPANCY=0)
*isnull(uompn.valeur,1) 
as QTETORECEIVE
,
isnull(QTE,0)/isnull(uompn.valeur,1)-(select isnull(sum(isnull(LGNESEL.QTEUOMBASE,0)),0) from LGNESEL
where LGNESEL.IDLGNCMDFOUR=lgncmdfour.IDLGNCMDFOUR and LGNESEL.DISCREPANCY=0)
as QTEUOMBASETORECEIVE
from lgncmdfour
left join uompn on uompn.iduom=lgncmdfour.IDUOM and uompn.idref=lgncmdfour.idref
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.3.1 (the last script that creates or alters it).
CREATE view [dbo].[VREMINDER]
as
/*
select top 10 * from [VREMINDER]
*/
select l.idref, po.idsite, po.idcmdfour, po.idfour, ref.PN, d.libelle as description
, l.qte
, l.QTERECEIVED_include_DISCREPANCY as QTERECEIVED
, l.QTERECEIVED_include_DISCREPANCY-l.QTERECEIVED as QTE_DISCREPANCY
, uom.libelle as uom, cond.libelle as cond
, l.delais, dateadd(day, l.delais, isnull(po.dateclot,getdate())) as daterece
, r.*
, po.datecmd, po.numdoc, po.reffour
,case when  l.QTERECEIVED_include_DISCREPANCY>=l.qte then 10000 else case when r.ok=1 then 9999 else datediff(day,dbo.getdatepure(getdate()),dbo.getdatepure(isnull(r.daterappel,getdate()))) end end as NBDAY
, v.code, v.nom
, case when po.idstatut>34 then 1 else 0 end as PO_CLOSED
from reminder r
left join vlgncmdfour l on l.idlgncmdfour = r.idlgncmdfour
left join cmdfour po on po.idcmdfour = l.idcmdfour
left join tiers v on v.idtiers = po.idfour
left join ref on ref.idref = l.idref
left join description d on d.iddescription = ref.iddescription
left join cond on cond.idcond = l.idcond
left join uom on uom.iduom = l.iduom
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.70.6 (the last script that creates or alters it).
-- version  2.1.70.6
--if ((select valeur from const where nom = 'spm_distribution') = 1 EVMERIX ou 2 ELRIVIO)
--	begin
--		insert into exclusivite_client select c.idtiers, s.idtiers from infosclient c
--		cross join infossite s
--	end
--go

CREATE view DBO.VLISTE_FACTURECLIENT
as
select 
FACTURE.IDFACTURE
,FACTURE.IDTYPEFACTURE
,FACTURE.NUMDOC
, TIERS.CODE + ' - ' + TIERS.NOM AS TIERS
, FACTURE.REFTIERS as REFFOUR , STATUT.IDSTATUT, STATUT.LIBELLE AS STATUT
, BANETTE.LIBELLE AS BANETTE
,FACTURE.DATEDEBUTECH, FACTURE.DATEECH
FROM FACTURE 
LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS 
LEFT JOIN STATUT ON FACTURE.IDSTATUT = STATUT.IDSTATUT 
LEFT JOIN BANETTE ON FACTURE.IDBANETTE = BANETTE.IDBANETTE 
WHERE FACTURE.IDTYPEFACTURE = 1 
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.70.8 (the last script that creates or alters it).
-- version  2.1.70.8
--if ((select valeur from const where nom = 'spm_distribution') = 1 EVMERIX ou 2 ELRIVIO)
--	begin
--		insert into exclusivite_client select c.idtiers, s.idtiers from infosclient c
--		cross join infossite s
--	end
--go



CREATE view DBO.VLISTE_FACTUREFOUR
as
SELECT
FACTURE.IDFACTURE
, FACTURE.NUMDOC
, TIERS.CODE + ' - ' + TIERS.NOM AS TIERS
, FACTURE.REFTIERS as REFFOUR
,  FACTURE.IDSTATUT 
, STATUT.LIBELLE AS STATUT
, BANETTE.LIBELLE AS BANETTE
,FACTURE.DATEDEBUTECH
, FACTURE.DATEECH
FROM FACTURE 
LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS 
LEFT JOIN STATUT ON FACTURE.IDSTATUT = STATUT.IDSTATUT 
LEFT JOIN BANETTE ON FACTURE.IDBANETTE = BANETTE.IDBANETTE  
WHERE FACTURE.IDTYPEFACTURE = 2 
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE view [dbo].[STAT_SUPLIERS_DELAY]
--JDOE_09OnV09 : idcriticite
--JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
as
/*
select * from STAT_SUPLIERS_DELAY where idfour=3507 and DATE_PO>='01-01-2009'
*/
select CALCUL2.*,dbo.CALCUL_RETARD(REAL_RECORDED_LEADTIME,PO_EXPEXTED_LEADTIME) as NBDAYS_OF_DELAY
,d.id,d.DELAY_JUSTIFIED,d.COMMENT
from 
(select *,case when date_po_sent is null then null else dbo.DATEDIFF_NBJOURCALENDAIRE(date_po_sent,isnull(DATE_PHYSIC_RECEIPT,dateadd(dd,1,getdate()))) end as REAL_RECORDED_LEADTIME
from 
(select cmd.idsite,cmd.idcmdfour,cmd.idfour
,cmd.idcriticite -- JDOE_09NOV09
,l.idlgncmdfour,l.idlgncmdclient,l.rang,l.idref
,f.code as VENDOR_CODE,f.nom as VENDOR_NAME
,numdoc as [PO#],cmd.datecmd as DATE_PO,p.libelle as PRIORITY/*,p.bornemax as PRIORITY_AUTHORIZED_LEADTIME*/
,cmd.dateclot as DATE_PO_SENT
,case when accuserece<>0 then dateaccrece else null end as DATE_PO_ACKNOWLEDGEMENT
,ref.PN
,uom.libelle as UOM
,QTE as QTY_ORDERED
,CAST(QTERECEIVED as decimal(18,2))as QTY_RECEIVED
/*,(select top 1 isnull(datephysicallyreceived,daterece) from rece as rf where rf.idcmdfour=cmd.idcmdfour order by daterece desc)as DATE_PHYSIC_RECEIPT*/
,dbo.Calcul_Goods_Availability_Date_A (l.idlgncmdfour)as DATE_PHYSIC_RECEIPT
,l.delais as PO_EXPEXTED_LEADTIME
,isnull(EXCLUDE_PROCESSINGTIME_STAT,0) as EXCLUDE_PROCESSINGTIME_STAT--JDOE_10NOV09
from cmdfour cmd
left join tiers as f on f.idtiers=cmd.idfour
left join criticite p on p.idcriticite=cmd.idcriticite
left join vlgncmdfour l on l.idcmdfour=cmd.idcmdfour
left join ref on ref.idref=l.idref
left join uom on uom.iduom=l.iduom
where l.selection<>0 and cmd.idstatut>=33
)as CALCUL1
)as CALCUL2
left join lgncmdfour_delay d on d.idlgncmdfour=CALCUL2.idlgncmdfour
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.3 (the last script that creates or alters it).
CREATE view [dbo].[VEXP_SHIPDATE]
as
select *,case when datecollectedbyfa is null then case when dateshipped is null then datehanddelivered else dateshipped end else datecollectedbyfa end as SHIPDATE from exp
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE    VIEW [dbo].[VLGNCMDCLIENT]
AS
select 
CASE WHEN ISNULL(LGNCMDCLIENT.IDTIERSORIGINE,0)=0 THEN 0
-- devy05fev2009 : modif  : le count(idlgncmdclient) en dessous etait testé par un isnull
-- ce qui n'est jamais le cas avec un count(0 si rien)
-- donc on test si = 0 et pas si isnull !
--DEVX_11MAY2010 : QTEPREPARED
WHEN typetiersorigine.idtypetiers=1 then case when (select count(idlgncmdclient) from LGNCMDCLIENT as LGNCMDCLIENTINTERSITE where LGNCMDCLIENTINTERSITE.IDLGNORIGINE=LGNCMDCLIENT.IDLGNCMDCLIENT)=0 then 2 ELSE 4 END
when RELATIONTIERS.type='D' then 1
else 3 END AS TYPEORIGINE,
(SELECT top 1 case when isnull(idlgncmdfour,0)=0 then 0 else 1 end from VLGNCMDFOUR where VLGNCMDFOUR.idlgncmdclient=LGNCMDCLIENT.idlgncmdclient)as LIENLGNPO,
COND.LIBELLE AS COND,
TIERSORIGINE.NOM AS NOMTIERS,
RELATIONTYPEINTERCHANGE.LIBELLE AS TYPEINTERCHANGE,
DEVISCLIENT.IDDEVISCLIENT
,REF.PN AS PN
,REF.TRIM AS TRIMPN
,REF.DANGEREUX
,LGNCMDCLIENT.IDLGNCMDCLIENT as new
,TIERSMANUF.CODE as MANUFACTURER_CODE
,ALTREF.PN AS ALTPN
,REF.UNITCANBESPLIT
,UOMV.LIBELLE AS UOMV
,DESCRIPTION.LIBELLE AS DESCR
,LGNDEVISCLIENT.QTE AS QTEQUOT
,isnull(dbo.[FC_VLGNCMDCLIENT_CALCULQTESHIPPED](LGNCMDCLIENT.idlgncmdclient)*isnull(uompn.valeur,1),0) as QTESHIPPED
,isnull(dbo.[FC_VLGNCMDCLIENT_CALCULQTEREADYTOSHIP](LGNCMDCLIENT.idlgncmdclient)*isnull(uompn.valeur,1),0) as QTEDELIVERED
,isnull(dbo.[FC_VLGNCMDCLIENT_CALCULQTEPREPARED](LGNCMDCLIENT.idlgncmdclient)*isnull(uompn.valeur,1),0) as QTEPREPARED
,dbo.[FC_VLGNCMDCLIENT_CALCULQTETORECEIVEINPO](LGNCMDCLIENT.idlgncmdclient)as QTETORECEIVEINPO
,dbo.[FC_VLGNCMDCLIENT_CALCULQTEBOOKEDTODELIVER](LGNCMDCLIENT.idlgncmdclient)*isnull(uompn.valeur,1) as QTEBOOKEDTODELIVER
,TIERSORIGINE.CODE + ' - ' + TIERSORIGINE.NOM AS ORIGINE
,DEVISCLIENT.NUMDOC AS NUMDOC
,devise.libelle as devise
,LGNCMDCLIENT.*
,CMDCLIENT.IDCLIENT
FROM LGNCMDCLIENT
LEFT JOIN REF ON LGNCMDCLIENT.IDREF = REF.IDREF 
LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION 
LEFT JOIN LGNDEVISCLIENT ON LGNDEVISCLIENT.IDLGNDEVISCLIENT = LGNCMDCLIENT.IDLGNDEVISCLIENT 
LEFT JOIN DEVISCLIENT ON DEVISCLIENT.IDDEVISCLIENT = LGNDEVISCLIENT.IDDEVISCLIENT 
LEFT JOIN INCOTERM ON INCOTERM.IDINCOTERM = LGNCMDCLIENT.IDINCOTERM 
LEFT JOIN UOM AS UOMV ON UOMV.IDUOM = LGNCMDCLIENT.IDUOMA 
LEFT JOIN COND ON COND.IDCOND = LGNCMDCLIENT.IDCOND 
LEFT JOIN LGNCMDCLIENT AS LGNCMDCLIENT2 ON LGNCMDCLIENT.IDREFPARENT = LGNCMDCLIENT2.RANG AND LGNCMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT2.IDCMDCLIENT 
LEFT JOIN REF AS ALTREF ON ALTREF.IDREF=LGNCMDCLIENT2.IDREF
LEFT JOIN INTERCHANGE ON LGNCMDCLIENT.IDREF = INTERCHANGE.IDREF2 AND INTERCHANGE.IDREF1 = LGNCMDCLIENT2.IDREF 
LEFT JoIN RELATIONTYPEINTERCHANGE ON RELATIONTYPEINTERCHANGE.IDRELATION = INTERCHANGE.IDRELATION 
LEFT JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT=LGNCMDCLIENT.IDCMDCLIENT
LEFT JOIN TIERS AS TIERSORIGINE ON TIERSORIGINE.IDTIERS=LGNCMDCLIENT.IDTIERSORIGINE
LEFT JOIN TIERS AS TIERSMANUF ON TIERSMANUF.IDTIERS=ref.IDFABRICANT
LEFT JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS1=CMDCLIENT.IDSITE and RELATIONTIERS.IDTIERS2=LGNCMDCLIENT.IDTIERSORIGINE
LEFT JOIN TIERSTYPETIERS as typetiersorigine ON typetiersorigine.IDTIERS = TIERSORIGINE.IDTIERS AND (typetiersorigine.idtypetiers=5 or typetiersorigine.idtypetiers=1)
left join uompn on uompn.iduom=lgncmdclient.iduomv and uompn.idref=lgncmdclient.idref
left join devise on devise.iddevise = lgncmdclient.iddevisev
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE view [dbo].[STAT_TOTAL_DELAY]
-- JDOE_09NOV09 : idcriticite et typeorigine
-- JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
as
/*
select * from STAT_TOTAL_DELAY where idclient=8241 and DATE_REQ>='01-01-2009'
*/

select *,dbo.CALCUL_RETARD2(REAL_RECORDED_LEADTIME,REQ_EXPECTED_LEADTIME,typeorigine) as NBDAYS_OF_DELAY
from(select *,dbo.DATEDIFF_NBJOURCALENDAIRE(CUST_ORDER_DATE,LATEST_SHIPPING_DATE)as REAL_RECORDED_LEADTIME 
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite
,cmd.idcriticite --JDOE_09OnV09
,l.idlgncmdclient,l.rang
,c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME
,cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE
,(select top 1 dateenvoi from infosenvoicmdclient where idcmdclient=cmd.idcmdclient order by dateenvoi desc) as LATEST_ORDER_ACK_SENT_ON
,p.libelle as PRIORITY/*,p.bornemax as PRIORITY_AUTHORIZED_LEADTIME*/
,PN,l.QTE AS QTY
,l.typeorigine /*1=STOCK 2:VENDOR 3:INTERSITE_STOCK 4:INTERSITE_VENDOR*/
,cast(QTEDELIVERED as decimal(18,2)) as QTY_SHIPPED
,(select top 1 shipdate from lgnexpclient lgnexp left join vexp_shipdate exp on exp.idexp=lgnexp.idexp where lgnexp.idlgncmdclient=l.idlgncmdclient order by shipdate desc) as LATEST_SHIPPING_DATE
,(select count(distinct idexp) from lgnexpclient lgnexp where lgnexp.idlgncmdclient=l.idlgncmdclient) as NB_OF_SHIPPING
,delais as REQ_EXPECTED_LEADTIME
,isnull(EXCLUDE_PROCESSINGTIME_STAT,0) as EXCLUDE_PROCESSINGTIME_STAT--JDOE_10NOV09
from cmdclient cmd
left join tiers as c on c.idtiers=cmd.idclient
left join criticite p on p.idcriticite=cmd.idcriticite
left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient
where l.selection=1
) as CALCUL1) as CALCUL2
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE view [dbo].[STAT_REQ_LEADTIME_EVALUATION]
as
--JDOE_27OCT09 : Prise en compte du délais total fc VENDOR et STOCK
--JDOE_09NOV09 : idcriticite et typeorigine
--JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
/*
select * from STAT_REQ_LEADTIME_EVALUATION where idclient=8241 and DATE_REQ>='01-01-2009'
*/
select *,dbo.CALCUL_RETARD2(isnull(PO_EXPECTED_LEADTIME,0)+PRIORITY_AUTHORIZED_LEADTIME,REQ_EXPECTED_LEADTIME,typeorigine) as NBDAYS_OF_DELAY
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite
,cmd.idcriticite --JDOE_09NOV09
,l.idlgncmdclient,l.rang
,c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME
,cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE
,p.libelle as PRIORITY
,case when l.typeorigine=1 /*STOCK*/ then p.TOTAL_STOCK_LEADTIME else p.TOTAL_VENDOR_LEADTIME end as PRIORITY_AUTHORIZED_LEADTIME
,PN,l.QTE AS QTY
,l.typeorigine /*1=STOCK 2:VENDOR 3:INTERSITE_STOCK 4:INTERSITE_VENDOR*/
,l.delais as REQ_EXPECTED_LEADTIME
--,dateadd(day,l.delais,cmd.datereceptioncmd) as REQ_EXPECTED_SHIPPING_DATE
,dateadd(day,dbo.calcul_delais(l.delais,typeorigine),cmd.datereceptioncmd) as REQ_EXPECTED_SHIPPING_DATE
,lpo.delais as PO_EXPECTED_LEADTIME
,isnull(EXCLUDE_PROCESSINGTIME_STAT,0) as EXCLUDE_PROCESSINGTIME_STAT--JDOE_10NOV09
from cmdclient cmd
left join tiers as c on c.idtiers=cmd.idclient
left join criticite p on p.idcriticite=cmd.idcriticite
left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient
left join vlgncmdfour lpo on lpo.idlgncmdclient=l.idlgncmdclient
--left join LGNCMDCLIENT_TYPEORIGINE o on o.id=l.typeorigine
where l.selection=1
) as CALCUL1
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE view [dbo].[STAT_DISPATCHING_DELAY]
as
--------------------------------------------------------------------
-- statistiques des temps de process au magasins
-- DEVX_28SEP09: correction du calcul du nombre de jours disponibles
-- DEVX_27OCT09: Prise en compte du délais total fc VENDOR et STOCK
-- DEVX_09NOV09 : idcriticite et typeorigine
-- DEVX_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
-- DEVX_07JAN10 : Correction de calcul sur le NBDAYS_BEFORE_DISPATCHING
-- DEVX_08JAN10 : Correction de calcul sur la fc Calcul_Goods_Availability_Date_B
-- DEVX_04MAR10 : Filtrage sur les lignes sélectionnées LGNE et LGNS (LGNESEL et LGNSSEL ne le permet pas dans ce cas)
-- DEVX_06MAY10 : Remise en route du DATEREADYTOSHIP (déjà la ???) et NBDAYS_OF_DELAY_NOT_JUSTIFIED
--------------------------------------------------------------------------------------

/*
select * from STAT_DISPATCHING_DELAY where idclient=8241 and DATE_REQ>='01-01-2010'
*/
select *
,dbo.CALCUL_RETARD_MAGASIN(NBDAYS_BEFORE_DISPATCHING,PRIORITY_AUTHORIZED_LEADTIME,LEADTIME_AVAILABLE_TO_DISPATCH) as NBDAYS_OF_DELAY
,dbo.CALCUL_RETARD_MAGASIN(NBDAYS_BEFORE_READYTOSHIP,PRIORITY_AUTHORIZED_LEADTIME,LEADTIME_AVAILABLE_TO_DISPATCH) as NBDAYS_OF_DELAY_NOT_JUSTIFIED
from (select *
--,case when(REAL_CUMULATED_LEADTIME>REQ_EXPECTED_LEADTIME) then REAL_CUMULATED_LEADTIME-REQ_EXPECTED_LEADTIME else null end  as NBDAYS_OF_DELAY_CUMULATED
,case when PARTS_AVAILABLE_SINCE<REQ_EXPECTED_SHIPPING_DATE then dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,REQ_EXPECTED_SHIPPING_DATE) else 0 end  as LEADTIME_AVAILABLE_TO_DISPATCH
from (select *
--,datediff(day,CUST_ORDER_DATE,SHIPPING_DATE)as REAL_CUMULATED_LEADTIME
,dateadd(day,dbo.calcul_delais(REQ_EXPECTED_LEADTIME,typeorigine),CUST_ORDER_DATE) as REQ_EXPECTED_SHIPPING_DATE
,case when PARTS_AVAILABLE_SINCE is null then 0 else dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,SHIPPING_DATE )end as NBDAYS_BEFORE_DISPATCHING --DEVX_07JAN10
,case when PARTS_AVAILABLE_SINCE is null then 0 else dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,DATEREADYTOSHIP )end as NBDAYS_BEFORE_READYTOSHIP --DEVX_06MAY10
,case when PARTS_AVAILABLE_SINCE is null then 0 else datediff(hour,PARTS_AVAILABLE_SINCE,SHIPPING_DATE )end as NBHOURS_BEFORE_DISPATCHING --DEVX_07JAN10
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite
,cmd.idcriticite --DEVX_09OnV09
,l.idlgncmdclient,l.rang
,c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME
,cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE,p.libelle as PRIORITY,p.STORE_LEADTIME as PRIORITY_AUTHORIZED_LEADTIME
,PN,l.QTE AS QTY_ORDERED
,l.typeorigine /*1=STOCK 2:VENDOR 3:INTERSITE_STOCK 4:INTERSITE_VENDOR*/
,lgns.qte as QTY_SHIPPED
--,(select top 1 dateexp from lgnexpclient lgnexp left join exp on exp.idexp=lgnexp.idexp where lgnexp.idlgncmdclient=l.idlgncmdclient order by dateexp desc) as SHIPPING_DATE
/*,case when isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>=cmd.datecmd then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end as PARTS_AVAILABLE_SINCE*/
,dbo.Calcul_Goods_Availability_Date_B(lgne.idlgne,l.idlgncmdclient)as PARTS_AVAILABLE_SINCE
,exp.shipdate as SHIPPING_DATE
/*,dbo.DATEDIFF_NBJOUROUVRABLE(case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBDAYS_BEFORE_DISPATCHING*/
/*,datediff(hour,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBHOURS_BEFORE_DISPATCHING*/
--,datediff(minute,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBMINUTES_BEFORE_DISPATCHING
,delais as REQ_EXPECTED_LEADTIME
,isnull(EXCLUDE_PROCESSINGTIME_STAT,0) as EXCLUDE_PROCESSINGTIME_STAT--DEVX_10NOV09
,case when exp.shipdate<exp.DATEREADYTOSHIP then exp.shipdate else exp.DATEREADYTOSHIP end as  DATEREADYTOSHIP/*DEVX_06MAY10 il y a des pièces pas ready to ship et pourtant expédiées !*/
from cmdclient cmd
left join tiers as c on c.idtiers=cmd.idclient
left join criticite p on p.idcriticite=cmd.idcriticite
left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient
left join lgnexpclient lgndn on lgndn.idlgncmdclient=l.idlgncmdclient
left join vexp_shipdate exp on exp.idexp=lgndn.idexp
left join lgns on lgns.idlgns=lgndn.idlgns
left join es on es.idlgns=lgns.idlgns
left join lgne on lgne.idlgne=es.idlgne
left join rece on rece.idrece=lgne.idrece
where l.selection=1 and lgns.selection=1 and lgne.selection=1
) as CALCUL1) as CALCUL2) as CALCUL3
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
--------------------------------------------------------------------
-- statistiques des temps de process des achats
--------------------------------------------------------------------
CREATE view [dbo].[STAT_PURCHASE_DELAY]
--JDOE_09OnV09 : idcriticite
--JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
as
/*
select * from STAT_PURCHASE_DELAY where DATE_REQ>='01-01-2009'
select * from STAT_PURCHASE_DELAY where DATE_REQ>='01-01-2009' and idclient=6734
select * from STAT_PURCHASE_DELAY where DATE_REQ>='01-01-2009' and idclient=6734 and nbdays_of_delay>0
*/

select *,dbo.CALCUL_RETARD(REAL_RECORDED_LEADTIME,PRIORITY_AUTHORIZED_LEADTIME) as NBDAYS_OF_DELAY
from (
select cmd.idcmdclient,cmd.idclient,cmd.idsite
,p.idcriticite -- JDOE_09NOV09
,l.idlgncmdclient,l.rang
,c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME
,cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE
,p.libelle as PRIORITY,p.PURCHASE_LEADTIME as PRIORITY_AUTHORIZED_LEADTIME
,PN,l.QTE AS QTY
,l.delais as REQ_EXPECTED_LEADTIME
,po.numdoc as [PO#],po.datecmd as DATE_PO,po.dateclot as DATE_PO_SENT
,case when cmd.datecmd<po.dateclot then [dbo].[DATEDIFF_NBJOUROUVRABLE](cmd.datecmd,po.dateclot) else null end as REAL_RECORDED_LEADTIME
,isnull(EXCLUDE_PROCESSINGTIME_STAT,0) as EXCLUDE_PROCESSINGTIME_STAT--JDOE_10NOV09
from cmdclient cmd
left join tiers as c on c.idtiers=cmd.idclient
left join criticite p on p.idcriticite=cmd.idcriticite
left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient
left join lgncmdfour lpo on lpo.idlgncmdclient=l.idlgncmdclient
left join cmdfour po on po.idcmdfour=lpo.idcmdfour
where l.selection=1 and po.idcmdfour is not null
) as CALCUL1
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
-- statistiques de création des commandes par le service commerciale
--------------------------------------------------------------------
CREATE view [dbo].[STAT_SALES_DELAY]
--JDOE_09OnV09 : idcriticite
--JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
as
/*
select * from STAT_SALES_DELAY where DATE_REQ>='01-01-2009' and NBDAYS_OF_DELAY>0
*/

select *,dbo.CALCUL_RETARD(REAL_RECORDED_LEADTIME,PRIORITY_AUTHORIZED_LEADTIME) as NBDAYS_OF_DELAY
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite
,p.idcriticite -- JDOE_09NOV09
,c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME
,cmd.numdoc as [REQ#]
,cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE
,case when cmd.datereceptioncmd<cmd.datecmd then [dbo].[DATEDIFF_NBJOUROUVRABLE](cmd.datereceptioncmd,cmd.datecmd) else null end as REAL_RECORDED_LEADTIME
,(select top 1 dateenvoi from infosenvoicmdclient where idcmdclient=cmd.idcmdclient order by dateenvoi desc) as LATEST_ORDER_ACK_SENT_ON
,p.libelle as PRIORITY,p.SALES_LEADTIME as PRIORITY_AUTHORIZED_LEADTIME
,isnull(EXCLUDE_PROCESSINGTIME_STAT,0) as EXCLUDE_PROCESSINGTIME_STAT--JDOE_10NOV09
from cmdclient cmd
left join tiers as c on c.idtiers=cmd.idclient
left join criticite p on p.idcriticite=cmd.idcriticite
) as CALCUL1
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE view [dbo].[STAT_DELAY_SYNOPTIC]
as
/*
select * from STAT_DELAY_SYNOPTIC where idclient=8241 and DATE_REQ>='01-01-2009'
*/
select t.*
,eval.nbdays_of_delay as DELAY_IN_ORDER_FORCAST
,sales.nbdays_of_delay as DELAY_IN_ORDER_TAKING
,purchase.nbdays_of_delay as DELAY_IN_PURCHASE_PROCESS
,supplier.nbdays_of_delay as DELAY_IN_SUPPLIER
,store.nbdays_of_delay as DELAY_IN_DISPATCHING_PROCESS
from STAT_TOTAL_DELAY t
left join STAT_REQ_LEADTIME_EVALUATION eval on eval.idlgncmdclient=t.idlgncmdclient
left join STAT_SALES_DELAY sales on sales.idcmdclient=t.idcmdclient
left join STAT_PURCHASE_DELAY purchase on purchase.idlgncmdclient=t.idlgncmdclient
left join STAT_SUPLIERS_DELAY supplier on supplier.idlgncmdclient=t.idlgncmdclient
left join STAT_DISPATCHING_DELAY store on store.idlgncmdclient=t.idlgncmdclient
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.6 (the last script that creates or alters it).
CREATE VIEW [dbo].[VSERIALNUMBERFINDER]
AS
SELECT 
LGNE.IDLGNE, LGNE.IDRECE, dbo.LGNE.IDREF, dbo.LGNE.IDDEPOT, dbo.LGNE.IDCOND, dbo.LGNE.IDUOM, dbo.RECE.NUMDOC, dbo.LGNE.SN, 
                      dbo.LGNE.BN, dbo.LGNE.InternalNumber, dbo.LGNE.QTE, dbo.RECE.AWB, dbo.RECE.DATERECE, dbo.REF.PN, typee.libelle as TYPEE
FROM         dbo.LGNE INNER JOIN
                      dbo.RECE ON dbo.LGNE.IDRECE = dbo.RECE.IDRECE 
left join typee on typee.idtypee = rece.idtypee
INNER JOIN
                      dbo.REF ON dbo.LGNE.IDREF = dbo.REF.IDREF
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.5.3 (the last script that creates or alters it).
-- PAUL_30SEP09: modification du statut. si non conformité ouverte=>Not Available et Sold Out passe avant not available
-- LUCA_21OCT09: modification du as pour les 3 dates de fab.
-- PAUL_04NOV09: ajout du pilotage pour le réservation en cas de modification de la qte reçue.
-- PAUL_17FEV10: ajout du dépot et de la condition pour SPMWEB
CREATE view [dbo].[VRECEIPTENTRY]-- Vue de l'ITEM
as
select
--IDS
l.IDLGNE,l.IDUOM, ref.IDREF, ref.SERIALISE, l.DISCREPANCY as ISDISCREPANCY, l.IDCOND, l.IDDEPOT, l.IDDEVISE, l.IDDISCREPANCY, l.IDINSPECTIONLIST, r.IDRECE, r.IDSITE
--STATUS
,	
	case when isnull(qtestock,0)=0 then 'Sold out' else 
	case when isnull(qtedispo,0) = 0 then 'Reserved' else
	case when l.availableforsale=0 then 'Not for Sale' else 
	case when l.idcond=11 or l.discrepancy=1 then 'Not Available' else 
	'Available' end end end  end as LGNESTATUS
--CARTOUCHE PN
,ref.PN, d.libelle as DESCRIPTION, famille.libelle as FAMILLE
,dbo.GET_NHA_FROM_IDREF(l.idref) as NHA
, fabriquant.codename as FABRICANT
, chapitreata.libelle as ATA
--MAIN
,dbo.GET_QTE_FORMATEE(l.QTE,l.idref,l.iduom) as QTE
,dbo.GET_QTE_FORMATEE(l.QTEUOMBASE,l.idref,0) as QTEUOMBASE
,uomBase.libelle as UOMBASE
,dbo.GET_QTE_FORMATEE(isnull(isnull(l.QTEUOMBASE,0)-isnull(dispo.QTESTOCKUOMBASE,0),0),l.idref,0)  as QTESHIPPED
,dbo.GET_QTE_FORMATEE(isnull(dispo.QTESTOCKUOMBASE,0),l.idref,0) as QTESTOCK
,dbo.GET_QTE_FORMATEE(isnull(dispo.QTERESERVEUOMBASE,0),l.idref,0) as QTEBOOKED
,dbo.GET_QTE_FORMATEE(isnull(dispo.QTEDISPOUOMBASE,0),l.idref,0) as QTEDISPO
,l.PRIX
, discrepancy.numdoc as DISCREPANCY
, l.SN, l.BN, l.INTERNALNUMBER
,l.DATEFAB, l.DATEPEREMPTION , l.DATESORTIE
,l.AMDT, l.CSN, l.TSN, l.CSO, l.TSO
,l.WARRANTY_MONTH, l.WARRANTY_HOURS, l.WARRANTY_CYCLES
,l.AVAILABLEFORSALE
--INFOS
,r.NUMDOC, r.DATERECE, typee.libelle as TYPEE, rfSite.code as RFSITE
,r.DATEPHYSICALLYRECEIVED, r.NUMBL as BILLOFENTRY, r.SUPPLIERCOC
,r.AWB, r.IM4IM5 as IMPORTDOCUMENT, r.DATEDOCDOUANE
--ORIGIN
,dbo.GET_ORDER_NUMDOC_FROM_IDLGNE(l.idlgne) as ORIGIN_ORDER
,dbo.GET_ORDER_TIERS_FROM_IDLGNE(l.idlgne) as ORIGIN_TIERS
--DESTINATION
,dbo.GET_CUSTOMER_ORDER_FROM_IDLGNE(l.idlgne) as DEST_ORDER
, dbo.GET_CUSTOMER_FROM_IDLGNE(l.idlgne) as DEST_TIERS
, dbo.GET_DISTRIBUTOR_FROM_IDLGNE(l.idlgne) as DEST_DISTRIBUTOR
--PILOTAGE DE LA MODIFICATIONDES RESAS
,case when req.idstatut<16/*pas cloturée)*/ then lpo.idlgncmdclient else null end as IDLGNCMDCLIENT_PILOTERESA
,case when req.idstatut<16/*pas cloturée)*/ then isnull(re.qteuombase,0) else null end as QTERESE_PILOTERESA
,case when req.idstatut<16/*pas cloturée)*/ then isnull(dbo.FC_VRECEIPTENTRY_CALCULQTERESTEARESERVER(lpo.idlgncmdclient,l.idlgne),0) else null end as QTERESTEARESERVER_PILOTERESA
-- Infos connexes
,depot.codename as DEPOT-- PAUL_17FEV10: ajout du dépot pour SPMWEB
,cd.LIBELLE as CONDITION-- PAUL_17FEV10: ajout de la condition pour SPMWEB
from lgne l
left join lgnedispo dispo on dispo.idlgne = l.idlgne
left join ref on ref.idref = l.idref
left join description d on d.iddescription = ref.iddescription
left join famille on famille.idfamille = ref.idfamille
left join vtiers fabriquant on fabriquant.idtiers = ref.idfabricant
left join vtiers depot on depot.idtiers = l.IDDEPOT-- PAUL_17FEV10: ajout du dépot pour SPMWEB
left join chapitreata on chapitreata.idchapitreata = ref.idchapitreata
left join uom uomRece on uomRece.iduom = l.iduom
left join uom uomBase on uomBase.iduom = ref.iduombase
left join rece r on r.idrece = l.idrece
left join typee on typee.idtypee = r.idtypee
left join tiers rfSite on rfSite.idtiers = r.idsite
left join discrepancy on discrepancy.iddiscrepancy  = l.iddiscrepancy
-- PAUL_04NOV09: ajout du pilotage pour le réservation en cas de modification de la qte reçue.***
left join lgncmdfour lpo on  lpo.idlgncmdfour=l.idlgncmdfour
left join lgncmdclient lreq on  lreq.idlgncmdclient=lpo.idlgncmdclient
left join cmdclient req on  req.idcmdclient=lreq.idcmdclient
left join resestock re on re.idlgncmdclient=lpo.idlgncmdclient and re.idlgne=l.idlgne
-- PAUL_04NOV09: ajout du pilotage pour le réservation en cas de modification de la qte reçue.***
left join COND cd on cd.IDCOND=l.IDCOND-- PAUL_17FEV10: ajout de la condition pour SPMWEB
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.11 (the last script that creates or alters it).
CREATE VIEW [dbo].[QTEDISPOPARDEFAUTAVECPRIXPARUOM]
AS
select IDDEPOT, IDREF, IDCOND,IDUOM,
sum(QTEDISPOUOMBASE) AS  QTEDISPOUOMBASE
,(    select top 1 SUBLIGNE.prix from LGNESTOCKCONFORME as SUBLIGNE
      where SUBLIGNE.iddepot=LGNEDISPOCONFORME.iddepot 
            and SUBLIGNE.idref=LGNEDISPOCONFORME.idref
            and SUBLIGNE.idcond=LGNEDISPOCONFORME.idcond
            and SUBLIGNE.iduom=LGNEDISPOCONFORME.iduom
      order by dbo.conversiondevise(SUBLIGNE.prix,SUBLIGNE.IDDEVISE,SUBLIGNE.iddevise,getdate(),0) desc
) as PRIX
,(    select top 1 SUBLIGNE.iddevise from LGNESTOCKCONFORME as SUBLIGNE
      where SUBLIGNE.iddepot=LGNEDISPOCONFORME.iddepot 
            and SUBLIGNE.idref=LGNEDISPOCONFORME.idref
            and SUBLIGNE.idcond=LGNEDISPOCONFORME.idcond
            and SUBLIGNE.iduom=LGNEDISPOCONFORME.iduom
      order by dbo.conversiondevise(SUBLIGNE.prix,SUBLIGNE.IDDEVISE,SUBLIGNE.iddevise,getdate(),0) desc
) as IDDEVISE
,
/*----------------------------------------------------------------------*/
/*DEV_03OCT09(v2.1.73.11): certificats en provenance du stock          */
/* On ne récupère que le premier idlgne avec un certificat dans le stock*/
isnull((select top 1 SUBLIGNE.idlgne from LGNESTOCKCONFORME as SUBLIGNE
		left join certif_lgne c on c.iddocparent=SUBLIGNE.idlgne
      where SUBLIGNE.iddepot=LGNEDISPOCONFORME.iddepot 
            and SUBLIGNE.idref=LGNEDISPOCONFORME.idref
            and SUBLIGNE.idcond=LGNEDISPOCONFORME.idcond
            and SUBLIGNE.iduom=LGNEDISPOCONFORME.iduom
			and not c.iddocparent is null
),0) as IDLGNECERTIF
/*----------------------------------------------------------------------*/
from LGNEDISPOCONFORME
GROUP BY IDDEPOT, IDREF, IDCOND,IDUOM
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.11 (the last script that creates or alters it).
CREATE VIEW [dbo].[LIGNEDISPOPARDEFAUTPARUOM]
AS
select QTEDISPOPARDEFAUTAVECPRIXPARUOM.IDREF
,RELATIONTIERS.IDTIERS1 AS IDSITE
,QTEDISPOPARDEFAUTAVECPRIXPARUOM.IDDEPOT
,PRIX, QTEDISPOPARDEFAUTAVECPRIXPARUOM.IDDEVISE,IDUOM
,QTEDISPOUOMBASE
,TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT
,COND.IDCOND,COND.LIBELLE AS COND
,REF.IDUOMBASE
,IDLGNECERTIF /*DEV_03OCT09(v2.1.73.11): certificats en provenance du stock*/
from QTEDISPOPARDEFAUTAVECPRIXPARUOM
LEFT JOIN TIERS ON TIERS.IDTIERS = QTEDISPOPARDEFAUTAVECPRIXPARUOM.IDDEPOT
LEFT JOIN COND ON COND.IDCOND = QTEDISPOPARDEFAUTAVECPRIXPARUOM.IDCOND
LEFT JOIN REF ON REF.IDREF=QTEDISPOPARDEFAUTAVECPRIXPARUOM.IDREF
LEFT JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = QTEDISPOPARDEFAUTAVECPRIXPARUOM.IDDEPOT
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.0.5 (the last script that creates or alters it).
CREATE view dbo.VCMDCLIENT_CONSIGNEEXP
as
select cmdclient_consigneexp.*, cmdclient.numdoc, consigneexp.libelle as CONSIGNE -- CONSIGNE: read by VPICKING_LIST and VORDERPREPARATION
from cmdclient_consigneexp
left join consigneexp on consigneexp.id = cmdclient_consigneexp.idconsigneexp
left join cmdclient on cmdclient.idcmdclient = cmdclient_consigneexp.idcmdclientparent
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.0.5 (the last script that creates or alters it).
CREATE view [dbo].[VLIST_CMDCLIENT]
as
SELECT CMDCLIENT.IDCMDCLIENT, 
 CMDCLIENT.NUMDOC, CASE WHEN COUNT(TIERSTYPETIERS.IDTYPETIERS) = 3 THEN 1 ELSE 0 END AS INTERSITE , TIERS.CODE, TIERS.NOM, CMDCLIENT.REFCLIENT, CMDCLIENT.OPERATEUR
, CMDCLIENT.IDSTATUT, CMDCLIENT.IDSTATUT as STATUT, CMDCLIENT.IDCRITICITE, CRITICITE.LIBELLE AS CRITICITE
, BANETTE.LIBELLE AS BANETTE, cmdclient.DATECMD, ce.idconsigneexp, tiers.idtiers
FROM CMDCLIENT 
LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS 
LEFT JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS 
LEFT JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS 
LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT 
INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD 
INNER JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE 
LEFT JOIN BANETTE ON CMDCLIENT.IDBANETTE = BANETTE.IDBANETTE 
left join cmdclient_consigneexp ce on ce.idcmdclient = cmdclient.idcmdclient
WHERE TYPECMD.LIBELLE = 'ACH' 
GROUP BY CMDCLIENT.IDCMDCLIENT, STATUT.LIBELLE, CMDCLIENT.NUMDOC, TIERS.CODE, TIERS.NOM
, CMDCLIENT.REFCLIENT, CMDCLIENT.OPERATEUR, CMDCLIENT.IDSTATUT, cmdclient.IDCRITICITE, CRITICITE.LIBELLE
, BANETTE.LIBELLE, cmdclient.DATECMD, ce.idconsigneexp, tiers.idtiers
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.0.5 (the last script that creates or alters it).
CREATE view dbo.VREP_RFLINKER
as
select relationtiers.idtiers1 as idsite, lgnedispoonly.iddepot, lgnedispoonly.idrece, lgnedispoonly.idref, lgnedispoonly.idcond, 
vtiers.codename as depot, rece.numdoc as numdoc, rece.daterece, ref.pn, 
description.libelle as description, cond.libelle as cond,
lgnedispoonly.sn, lgnedispoonly.bn
from lgnedispoonly
left join vtiers on vtiers.idtiers = lgnedispoonly.iddepot
left join lgne on lgne.idlgne = lgnedispoonly.idlgne
left join rece on rece.idrece = lgnedispoonly.idrece
left join ref on ref.idref = lgnedispoonly.idref
left join description on description.iddescription = ref.iddescription
left join cond on cond.idcond = lgnedispoonly.idcond
left join relationtiers on relationtiers.idtiers2 = lgnedispoonly.iddepot
where lgne.idrep_lgncmdclient is null and lgne.idrep_lgncmdfour is null 
--MARC03DEC09 pb si plusieur lignes dans la rf avec ce where
--and (select count(idlgne) from lgne where idrece = rece.idrece) = 1
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.3.0 (the last script that creates or alters it).
-- Picking List
CREATE view [dbo].[VPICKING_LIST]
as
-- JDOE_18DEC09 : selection<>0
-- JDOE_13JAN09 : qté réservée: pas celle total d'une ligne mais celle réservée car sinon bug lorsque 2 lots pour une même ligne de commande.
/*
select top 10 * from VPICKING_LIST
*/
select  c.idsite,c.idclient,l.IDCMDCLIENT,l.IDLGNCMDCLIENT,r.IDLGNE,l.RANG
,t.CODE,t.NOM
,c.numdoc,c.DATERECEPTIONCMD,c.REFCLIENT,c.operateur
,c.IDCRITICITE,CRITICITE.LIBELLE as CRITICITE
,l.PN,l.DESCR,l.QTE
,l.QTEBOOKEDTODELIVER as QTEBOOKEDTODELIVER_TOTAL --JDOE_13JAN09
,l.QTEDELIVERED,l.QTESHIPPED
,r.QTEUOMBASE as QTEBOOKEDTODELIVER --JDOE_13JAN09
,e.DATEELIGIBILITE
,stat.PRIORITY -- si trop long on fait une sous vue ???
,stat.PRIORITY_AUTHORIZED_LEADTIME
,stat.REQ_EXPECTED_LEADTIME
,stat.REQ_EXPECTED_SHIPPING_DATE
,datediff(day,GETDATE(),stat.REQ_EXPECTED_SHIPPING_DATE) as REMAINING_TIME /* PAS UTILISE...*/
,ce.CONSIGNE,ce.COMMENT
from vLGNCMDCLIENT l 
left join RESESTOCK r on r.IDLGNCMDCLIENT=l.IDLGNCMDCLIENT
left join eligibilite e on e.IDLGNCMDCLIENT=r.IDLGNCMDCLIENT and e.IDLGNE=r.IDLGNE
left join vCMDCLIENT c on c.IDCMDCLIENT=l.IDCMDCLIENT
left join TIERS t on t.IDTIERS=c.IDCLIENT
left join VCMDCLIENT_CONSIGNEEXP ce on ce.IDCMDCLIENT=c.IDCMDCLIENT
left join CRITICITE on CRITICITE.IDCRITICITE=c.IDCRITICITE
left join STAT_REQ_LEADTIME_EVALUATION stat on stat.idlgncmdclient=l.IDLGNCMDCLIENT
where l.selection<>0 and c.IDSTATUT>=13 and c.IDSTATUT<=15 and r.IDLGNCMDCLIENT is not null /*QTEBOOKEDTODELIVER>0*/
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.0.92 (the last script that creates or alters it).
CREATE view [dbo].[VORDERPREPARATION]
as
select idcmdclient
,min(IDCLIENT) as IDCLIENT
,min(IDSITE) as IDSITE
,cast(0 as bit) as SELECTION
,min (NUMDOC) as NUMDOC
,min(CODE) as CODE,min (NOM) as NOM
,min(REFCLIENT)as REFCLIENT
,min(DATERECEPTIONCMD) as DATERECEPTIONCMD
,min (OPERATEUR) as OPERATEUR
,min(IDCRITICITE) as IDCRITICITE,min (CRITICITE) as CRITICITE
,min(CONSIGNE) as CONSIGNE,min(comment) as COMMENT
/*,(select comment from cmdclient_consigneexp where idcmdclient=v.idcmdclient)as COMMENT*/
,min(dateeligibilite) as DATEELIGIBILITE
,min(REQ_EXPECTED_SHIPPING_DATE) as REQ_EXPECTED_SHIPPING_DATE
,(select COUNT(IDLGNCMDCLIENT) from lgncmdclient l where l.IDCMDCLIENT=v.IDCMDCLIENT ) as NBITEM
,COUNT(IDLGNCMDCLIENT) as NBITEMBOOKED 
,sum(case when dateeligibilite is null then 0 else 1 end) as NBITEMELIGIBLE 
from VPICKING_LIST v
group by IDCMDCLIENT
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.3 (the last script that creates or alters it).
CREATE view [dbo].[VVENDORCERTIFICATION]
as
select c1.idtiers
,c1.IDUSERAPPROVED
,t.CODE,t.NOM
,case when c1.dateapproved is null then 0 else 1 end as APPROVED
,u.PRENOM + ' ' + u.NOM as USERAPPROVED
,c1.DATEAPPROVED
,cfcat.LIBELLE as [CERTIF_TYPE]
,cfc.LIBELLE as [CERTIF_CODE]
,fc.DATEDEB as CERTIF_ISSUE_DATE 
,fc.DATEFIN as CERTIF_EXPIRY_DATE
,fc.COMMENTAIRE as COMMENT
,case when (fc.DATEFIN is null) then 9999 else DATEDIFF(day,fc.DATEFIN,GETDATE()) end as NBJOUR_BEFORE_EXPIRY
 from
(select i.idinfosfour,i.IDTIERS,i.IDUSERAPPROVED,i.dateapproved
,(select top 1 IDCERTIFFOURCODE from fourcertif fc where fc.idinfosfour=i.idinfosfour and DATEFIN is not null) as IDCERTIFFOURCODE
 from infosfour i) as c1
left join TIERS t on t.IDTIERS=c1.idtiers
left join UTILISATEUR u on u.IDUTILISATEUR = c1.IDUSERAPPROVED
left join FOURCERTIF fc on fc.IDCERTIFFOURCODE=c1.IDCERTIFFOURCODE and fc.IDINFOSFOUR=c1.IDINFOSFOUR
left join CERTIFFOURCODE cfc on cfc.IDCERTIFFOURCODE=c1.IDCERTIFFOURCODE
left join CERTIFFOURcat cfcat on cfcat.IDCERTIFFOURCAT=cfc.IDCERTIFFOURCAT
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.1.2 (the last script that creates or alters it).
CREATE view [dbo].[VLGNEXPCLIENT_PKG]
as
/*
select top 10 * from VLGNEXPCLIENT_PKG where REFCLIENT is not null
*/

select lexp.IDLGNEXPCLIENT,lexp.IDEXP, exp.idpackinglist
,lexp.NUMEROPACKAGE
,fac.NUMDOC as INVOICE_NUMBER
,REF.PN
,d.LIBELLE as [DESCRIPTION]
--Alain_12avr10
--item = varchar contenant des int. pour que le tri colonne marche,
--on transforme la chaine pour qu'elle fasse 6 characteres, rempli d'espaces à droite
--ainsi le tri marche
--,lcmd.Item
, RIGHT('      ' + lcmd.Item, 6) as Item
,cast (0 as int) as PkgItem --construit dynamiquement
,lgns.QTE
,UOM.LIBELLE as UOM
,lexp.POIDSNET
,lexp.POIDSNETTOTAL
/*,REF.POIDS as POIDSNET
REF.POIDS*lgns.QTE as POIDSNETTOTAL
,REF.IDUNITEPOIDS*/
,mnf.NOM as MANUFACTURER
,ppo.LIBELLE as PAYS_ORIGIN
,pmnf.LIBELLE as PAYS_MANUFACTURER
,lcmd.QTE as QTE_ORDERED
,uomv.LIBELLE as UOM_ORDERED
,0 as BACKORDER
,lgne.DATEPEREMPTION as EXPIRYDATE
,cmd.REFCLIENT
,EXP.NUMDOC as DN_NUMDOC
,case when not(isnull(lgne.SN,'')='') then lgne.SN else LGNE.BN end as SNBN
from lgnexpclient lexp
left join LGNCMDCLIENT lcmd on lcmd.IDLGNCMDCLIENT=lexp.IDLGNCMDCLIENT
left join CMDCLIENT cmd on cmd.IDCMDCLIENT=lcmd.IDCMDCLIENT
left join UOM uomv on uomv.IDUOM=lcmd.IDUOMV
left join lgns on lgns.IDLGNS= lexp.idlgns
left join REF on REF.IDREF=lgns.IDREF
LEFT join TIERS mnf on mnf.IDTIERS=REF.IDFABRICANT
LEFT join COORD cmnf on cmnf.idtype=1 and cmnf.IDTIERS=REF.IDFABRICANT
LEFT join PAYS pmnf on pmnf.IDPAYS=cmnf.IDPAYS
left join [DESCRIPTION] d on d.IDDESCRIPTION=REF.IDDESCRIPTION
left join lgnfacture lfac2 on lfac2.idlgn=lexp.idlgns -- PAUL_18MAY2010 : pour résoudre le pb des ligne de factures fournisseurs qui se melent
left join FACTURE fac on fac.IDFACTURE=lfac2.idfacture and fac.idTypeFacture=1 --PAUL_18MAY2010 : Seule la trace de la facture client (même pas la CN) nous interresse
left join lgnfacture lfac on lfac.idlgn=lexp.idlgns and lfac.IDFACTURE=fac.IDFACTURE-- PAUL_18MAY2010 : pour résoudre le pb des ligne de factures fournisseurs qui se melent
left join UOM on uom.IDUOM=lgns.IDUOM
left join ES on ES.IDLGNS=lgns.IDLGNS
left join lgne on lgne.IDLGNE=ES.IDLGNE
left join lgncmdfour lpo on lpo.IDLGNCMDFOUR=lgne.IDLGNCMDFOUR
left join INFOSCMDFOUR ipo on ipo.IDCMDFOUR=lpo.IDCMDFOUR
left join PAYS ppo on ppo.IDPAYS=ipo.FIDPAYS
left join EXP on exp.IDEXP = lexp.IDEXP
where (lfac2.IDLGNFACTURE is null or lfac2.IDLGNFACTURE=lfac.IDLGNFACTURE) -- PAUL_20MAY2010 : pour résoudre le pb des ligne de factures fournisseurs qui se melent
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
--Les factures dans la réparation **************
CREATE view [dbo].[VREP_FACTURECMDCLIENT]
as
select facture.IDFACTURE, rep_cmdinfacture.IDREP_CMDCLIENT as IDDOCPARENT, facture.NUMDOC , facture.DATEDEBUTECH, facture.reftiers, statut.libelle as STATUT, 0 as TOTALAMOUNT
from facture
left join rep_cmdinfacture on rep_cmdinfacture.idfacture = facture.idfacture
left join statut on statut.idstatut = facture.idstatut
where idtypefacture = 1 or idtypefacture = 3
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE view [dbo].[VREP_FACTURECMDFOUR]
as
select facture.IDFACTURE, rep_lgncmdfour.iddocparent, facture.NUMDOC , facture.DATEDEBUTECH, facture.reftiers, statut.libelle as STATUT, 0 as TOTALAMOUNT from rep_lgncmdfour
left join lgne on lgne.idrep_lgncmdfour = rep_lgncmdfour.id
left join lgnfacture on lgnfacture.idlgn = lgne.idlgne
left join facture on facture.idfacture = lgnfacture.idfacture
left join statut on statut.idstatut = facture.idstatut
where facture.idtypefacture = 2 or idtypefacture = 4
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
--Les factures dans les échanges *************
CREATE view [dbo].[VEXC_FACTURECMDCLIENT]
as
select facture.IDFACTURE, exc_cmdinfacture.IDEXC_CMDCLIENT as IDDOCPARENT, facture.NUMDOC , 
facture.DATEDEBUTECH, facture.reftiers, statut.libelle as STATUT, 0 as TOTALAMOUNT from facture
left join exc_cmdinfacture on exc_cmdinfacture.idfacture = facture.idfacture
left join statut on statut.idstatut = facture.idstatut
where idtypefacture = 1 or idtypefacture = 3
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE view [dbo].[VEXC_FACTURECMDFOUR]
as
select facture.IDFACTURE, exc_lgncmdfour.iddocparent, facture.NUMDOC , facture.DATEDEBUTECH, facture.reftiers, statut.libelle as STATUT, 0 as TOTALAMOUNT 
from exc_lgncmdfour
left join lgne on lgne.idexc_lgncmdfour = exc_lgncmdfour.id
left join lgnfacture on lgnfacture.idlgn = lgne.idlgne
left join facture on facture.idfacture = lgnfacture.idfacture
left join statut on statut.idstatut = facture.idstatut
where facture.idtypefacture = 2 or idtypefacture = 4
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
-- Les factures dans l'achat vente
CREATE view [dbo].[VLREQ_CUSTOMERINVOICE]
as
select facture.idfacture, facture.numdoc, Facture.DATEDEBUTECH as datefacture, statut.libelle as statut, 0 as montant, exp.idcmdclient 
,facture.reftiers as refclient
from facture
left join lgnfacture on lgnfacture.idfacture = facture.idfacture
left join lgns on lgns.idlgns = lgnfacture.idlgn
left join lgnexpclient on lgnexpclient.idlgns = lgns.idlgns
left join exp on exp.idexp = lgnexpclient.idexp
left join statut on statut.idstatut = facture.idstatut
where idtypefacture = 1 or idtypefacture = 3
group by facture.idfacture, facture.numdoc, facture.datedebutech, statut.libelle, exp.idcmdclient,facture.reftiers
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE view [dbo].[VLPO_VENDORINVOICE]
as
select facture.idfacture, facture.numdoc, facture.datedebutech as datefacture, statut.libelle as statut, 0 as montant, rece.idcmdfour as idcmdfour
,facture.reftiers as reffour
from facture
left join lgnfacture on lgnfacture.idfacture = facture.idfacture
left join lgne on lgne.idlgne = lgnfacture.idlgn
left join rece on rece.idrece = lgne.idrece
left join statut on statut.idstatut = facture.idstatut
where facture.idtypefacture = 2 or idtypefacture = 4
group by facture.idfacture, facture.numdoc, facture.datedebutech, statut.libelle, rece.idcmdfour,facture.reftiers
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
-- Les factures dans les PN
CREATE view [dbo].[VLPN_CUSTOMERINVOICE]
as
select facture.idfacture, facture.numdoc, facture.datedebutech as datefacture, statut.libelle as statut, 0 as montant, facture.reftiers, vtiers.codename, lgnfacture.idref as idref 
from facture
left join lgnfacture on lgnfacture.idfacture = facture.idfacture
left join lgns on lgns.idlgns = lgnfacture.idlgn
left join lgnexpclient on lgnexpclient.idlgns = lgns.idlgns
left join exp on exp.idexp = lgnexpclient.idexp
left join statut on statut.idstatut = facture.idstatut
left join vtiers on vtiers.idtiers = facture.idtiers
where idtypefacture = 1 or idtypefacture = 3
group by facture.idfacture, facture.numdoc, facture.datedebutech, statut.libelle, facture.reftiers, vtiers.codename, lgnfacture.idref
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE view [dbo].[VLPN_VENDORINVOICE]
as
select facture.idfacture, facture.numdoc, facture.datedebutech as datefacture, statut.libelle as statut, 0 as montant, facture.reftiers, vtiers.codename, lgnfacture.idref as idref 
from facture
left join lgnfacture on lgnfacture.idfacture = facture.idfacture
left join lgne on lgne.idlgne = lgnfacture.idlgn
left join rece on rece.idrece = lgne.idrece
left join statut on statut.idstatut = facture.idstatut
left join vtiers on vtiers.idtiers = facture.idtiers
where idtypefacture = 1 or idtypefacture = 3
group by facture.idfacture, facture.numdoc, facture.datedebutech, statut.libelle, facture.reftiers, vtiers.codename, lgnfacture.idref
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE view [dbo].[VPN_LIST_VENDORORDER] 
as 
select 1 as Ordertype,  * from VPN_LIST_VENDORORDER_REQ
union all
select 2 as Ordertype,* from VPN_LIST_VENDORORDER_RRQ
union all
select 3 as Ordertype,* from VPN_LIST_VENDORORDER_EXC
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE view [dbo].[VPN_LIST_CUSTOMERORDER] 
as 
select 1 as Ordertype,  * from VPN_LIST_CUSTOMERORDER_REQ
union all
select 2 as Ordertype,* from VPN_LIST_CUSTOMERORDER_RRQ
union all
select 3 as Ordertype,* from VPN_LIST_CUSTOMERORDER_EXC
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.1.2 (the last script that creates or alters it).
CREATE view [dbo].[VPACKINGLIST]
as
select p.*
, u.PRENOM + ' ' + u.NOM as USER_CREATEUR
, (select top 1 idclient from VEXP where IDPACKINGLIST=p.ID) as IDCLIENT
, (select top 1 idsite from VEXP where IDPACKINGLIST=p.ID) as IDSITE
from PACKINGLIST p
left join UTILISATEUR u on u.IDUTILISATEUR = p.IDUSER_CREATEUR
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.1.3 (the last script that creates or alters it).
CREATE view [dbo].[VCACHE_VENDOR]
as
select tiers.idtiers, tiers.nom, tiers.code
,cast (case when catREPAIRSHOP.idtiers is null then 0 else 1 end as bit)  as REPAIRSHOP
--,cast (case when catMANUFACTURER.idtiers is null then 0 else 1 end as bit)  as MANUFACTURER
,cast(case when (select count (idtiers) from cattiers where cattiers.idtiers=tiers.idtiers and cattiers.idcategorie in (3,4,17,18,25, 29))>0 then 1 else 0 end as bit)as MANUFACTURER
from infosfour
left join tiers on tiers.idtiers = infosfour.idtiers
left join cattiers as catREPAIRSHOP on catREPAIRSHOP.idtiers = tiers.idtiers and catREPAIRSHOP.idcategorie=19
--alain07juin2010
--il faut eliminer les site qui ne son tpas assume as vendor
join TIERSTYPETIERS t on t.idtiers = infosfour.idtiers and t.idtypetiers = 1
GO

-- Views of the screen grids that the 010 updater scripts do not create (SPREAD.NOMVUE of grids 2152, 2207, 2015, 2021,
-- 2075, 2049, 2058, 2093, 2094, 2145, 2146, 2148, 2209; columns = the typed DataSet table that each caller fills). Fields that
-- the tables of db/ do not hold stay null.
-- Picking list print (grid 2152, CDelivery.getPickingListView): the booked stock lines of VPICKING_LIST.
CREATE VIEW [dbo].[VPICKING_LIST_VIEW] AS
SELECT v.IDCMDCLIENT AS idcmdclient, v.PN, v.DESCR, v.QTEBOOKEDTODELIVER AS QTE, UOM.LIBELLE AS UOM, COND.LIBELLE AS COND,
	LGNE.SN, LGNE.BN, LGNE.INTERNALNUMBER, LOCALISATION.LIBELLE AS BIN, v.CODE, v.NOM, v.NUMDOC
FROM VPICKING_LIST v LEFT JOIN LGNE ON LGNE.IDLGNE = v.IDLGNE LEFT JOIN REF ON REF.IDREF = LGNE.IDREF
	LEFT JOIN UOM ON UOM.IDUOM = REF.IDUOMBASE LEFT JOIN COND ON COND.IDCOND = LGNE.IDCOND
	LEFT JOIN LOCALISATION ON LOCALISATION.IDLOCALISATION = LGNE.IDLOCALISATION
GO

-- Stock of a part for an exchange (grid 2207, RSExcClient.getPNINFOS): the available lines of each store with SELECTION 0,
-- and every stock line with SELECTION 1 (the line already chosen for the exchange is read by its IDLGNE).
CREATE VIEW [dbo].[VEXC_PNINFOS_STOCK] AS
SELECT l.IDREF, l.IDDEPOT AS IDSTORE, l.IDCOND, l.IDUOM, l.IDLGNE, d.CODENAME, COND.LIBELLE AS COND, l.QTEDISPO,
	UOM.LIBELLE AS UOM, l.SN, l.BN, d.IDSITE AS IDOUTLET, 0 AS SELECTION
FROM LGNEDISPO l LEFT JOIN VDEPOT_LIST d ON d.ID = l.IDDEPOT LEFT JOIN COND ON COND.IDCOND = l.IDCOND LEFT JOIN UOM ON UOM.IDUOM = l.IDUOM
WHERE l.QTEDISPO > 0
UNION ALL
SELECT l.IDREF, l.IDDEPOT, l.IDCOND, l.IDUOM, l.IDLGNE, d.CODENAME, COND.LIBELLE, l.QTE, UOM.LIBELLE, l.SN, l.BN, d.IDSITE, 1
FROM LGNE l LEFT JOIN VDEPOT_LIST d ON d.ID = l.IDDEPOT LEFT JOIN COND ON COND.IDCOND = l.IDCOND LEFT JOIN UOM ON UOM.IDUOM = l.IDUOM
GO

-- Repair requisitions (grid 2015, Rep/List/Req; grid 2145 reads those of one customer by IDCLIENT).
CREATE VIEW [dbo].[VREP_LISTE_CMDCLIENT] AS
SELECT c.ID AS IDCMDCLIENT, c.NUMDOC, t.CODE AS CODECLIENT, t.NOM AS NOMCLIENT, c.REFCLIENT, CAST(NULL AS varchar(1000)) AS OPERATEUR,
	c.IDSTATUT AS STATUT, CRITICITE.LIBELLE AS CRITICITE, CAST(NULL AS varchar(1000)) AS BANETTE, c.DATECMD, c.IDSTATUT,
	CAST(NULL AS int) AS TAT, REF.PN, CAST(NULL AS decimal(18,4)) AS TOTALUNITCOST, DEVISE.LIBELLE AS DEVISE, c.IDCLIENT
FROM REP_CMDCLIENT c LEFT JOIN TIERS t ON t.IDTIERS = c.IDCLIENT LEFT JOIN CRITICITE ON CRITICITE.IDCRITICITE = c.IDCRITICITE
	LEFT JOIN REP_LGNCMDCLIENT l ON l.IDDOCPARENT = c.ID LEFT JOIN REF ON REF.IDREF = l.IDREF LEFT JOIN DEVISE ON DEVISE.IDDEVISE = c.IDDEVISE
GO

-- Repair orders (grid 2021, Rep/List/RO).
CREATE VIEW [dbo].[VREP_LISTE_CMDFOUR] AS
SELECT f.ID AS IDCMDFOUR, f.NUMDOC, t.CODE AS CODEREPAIRSHOP, t.NOM AS NOMREPAIRSHOP, CAST(NULL AS varchar(1000)) AS REFREPAIRSHOP,
	CAST(NULL AS varchar(1000)) AS OPERATEUR, f.IDSTATUT AS STATUT, CRITICITE.LIBELLE AS CRITICITE, f.DATECMD,
	c.NUMDOC AS NUMDOCREQ, f.IDSTATUT, CAST(NULL AS int) AS TAT, REF.PN, CAST(NULL AS decimal(18,4)) AS TOTALUNITCOST,
	CAST(NULL AS varchar(1000)) AS DEVISE
FROM REP_CMDFOUR f LEFT JOIN TIERS t ON t.IDTIERS = f.IDTIERS_REPAIRSHOP
	LEFT JOIN CRITICITE ON CRITICITE.IDCRITICITE = f.IDCRITICITE LEFT JOIN REP_CMDCLIENT c ON c.ID = f.IDREP_CMDCLIENT
	LEFT JOIN REP_LGNCMDFOUR l ON l.IDDOCPARENT = f.ID LEFT JOIN REF ON REF.IDREF = l.IDREF
GO

-- Work orders (grid 2075, Stock/Wo/List).
CREATE VIEW [dbo].[VKIT_LISTEWO] AS
SELECT w.ID AS IDWO, w.NUMDOC, w.IDSTATUT, CAST(NULL AS datetime) AS DATE_CREATION, CAST(NULL AS datetime) AS DATE_DEADLINE,
	CAST(NULL AS varchar(1000)) AS KIT, CAST(NULL AS decimal(18,4)) AS QTY, CAST(NULL AS varchar(1000)) AS USER_DOC, w.IDSTATUT AS STATUT
FROM KIT_WORKORDER w
GO

-- The lines of a part with the coefficient of their unit (UOMPN.VALEUR, 1 when the unit has no row), read by
-- CUOMConverter when the part's base unit changes (CPN.ConvertUOMBase: QTEUOMBASE = QTE / COEFFUOMREEL).
CREATE VIEW [dbo].[VLGNE_CALCULUOM] AS
SELECT LGNE.IDLGNE, LGNE.IDREF, LGNE.QTE, ISNULL(UOMPN.VALEUR, 1) AS COEFFUOMREEL
FROM LGNE LEFT JOIN UOMPN ON UOMPN.IDREF = LGNE.IDREF AND UOMPN.IDUOM = LGNE.IDUOM
GO

CREATE VIEW [dbo].[VLGNS_CALCULUOM] AS
SELECT LGNS.IDLGNS, LGNS.IDREF, LGNS.QTE, ISNULL(UOMPN.VALEUR, 1) AS COEFFUOMREEL
FROM LGNS LEFT JOIN UOMPN ON UOMPN.IDREF = LGNS.IDREF AND UOMPN.IDUOM = LGNS.IDUOM
GO

CREATE VIEW [dbo].[VLGNFACTURE_CALCULUOM] AS
SELECT LGNFACTURE.IDLGNFACTURE, LGNFACTURE.IDREF, LGNFACTURE.QTE, ISNULL(UOMPN.VALEUR, 1) AS COEFFUOMREEL
FROM LGNFACTURE LEFT JOIN UOMPN ON UOMPN.IDREF = LGNFACTURE.IDREF AND UOMPN.IDUOM = LGNFACTURE.IDUOM
GO

-- Exchanges of the customers (grids 2049 and 2146) and of the vendors (grids 2058 and 2148).
CREATE VIEW [dbo].[VEXC_LISTECMDCLIENT] AS
SELECT c.ID AS IDCMDCLIENT, c.NUMDOC, c.IDSTATUT, c.IDEXCTYPE, CAST(NULL AS int) AS NBLATE,
	CASE WHEN c.IDEXCTYPE IN (3, 4) THEN 1 ELSE 0 END AS ISCOST, t.CODE AS CODECLIENT, t.NOM AS NOMCLIENT,
	CAST(NULL AS varchar(1000)) AS ORIGIN, c.REFCUSTOMER, CAST(NULL AS varchar(1000)) AS OPERATEUR, c.IDSTATUT AS STATUT,
	CRITICITE.LIBELLE AS CRITICITE, CAST(NULL AS varchar(1000)) AS BANETTE, c.DATECMD,
	(SELECT TOP 1 f.IDTIERS_FOUR FROM EXC_CMDFOUR f WHERE f.IDEXC_CMDCLIENT = c.ID) AS idtiers_four, c.IDTIERS_CUSTOMER
FROM EXC_CMDCLIENT c LEFT JOIN TIERS t ON t.IDTIERS = c.IDTIERS_CUSTOMER LEFT JOIN CRITICITE ON CRITICITE.IDCRITICITE = c.IDCRITICITE
GO

CREATE VIEW [dbo].[VEXC_LISTECMDFOUR] AS
SELECT f.ID AS IDCMDFOUR, f.NUMDOC, f.IDSTATUT, t.CODE AS CODEFOUR, t.NOM AS NOMFOUR, f.REFFOUR,
	CAST(NULL AS varchar(1000)) AS OPERATEUR, f.IDSTATUT AS STATUT, CRITICITE.LIBELLE AS CRITICITE, f.DATECMD, c.NUMDOC AS NUMDOCREQ,
	f.IDTIERS_FOUR AS idtiers_four, CASE WHEN c.IDEXCTYPE IN (3, 4) THEN 1 ELSE 0 END AS ISCOST
FROM EXC_CMDFOUR f LEFT JOIN TIERS t ON t.IDTIERS = f.IDTIERS_FOUR LEFT JOIN CRITICITE ON CRITICITE.IDCRITICITE = f.IDCRITICITE
	LEFT JOIN EXC_CMDCLIENT c ON c.ID = f.IDEXC_CMDCLIENT
GO

-- Users and groups to send a message to (grids 2093 and 2094 of frm_sendMessage, column "checked" ticked in the grid).
CREATE VIEW [dbo].[VUSER_CHECKLIST] AS
SELECT CAST(0 AS bit) AS checked, IDUTILISATEUR AS id, PRENOM + ' ' + NOM AS libelle FROM UTILISATEUR
GO

CREATE VIEW [dbo].[VGROUPE_LIST] AS
SELECT CAST(0 AS bit) AS checked, IDGROUPE AS id, LIBELLE AS libelle FROM GROUPE
GO

-- Contacts of a third party in the shape of a document's contacts (grid 2209, RS_Repair.getContactByTiers; USR_Contact).
CREATE VIEW [dbo].[VCONTACT_TIERS] AS
SELECT c.IDCONTACT AS ID, c.IDCONTACT AS IDCONTACTORIGINE, c.IDPAYS, c.IDTIERS, c.IDSITE, c.IDDEPARTEMENT, CAST(NULL AS int) AS IDDOCPARENT,
	c.NOM, c.PRENOM, c.MOBILE, c.TEL, c.DOMICILE, c.FAX, c.MAIL, c.ADRESSE1, c.ADRESSE2, c.ADRESSE3, c.ZC, c.VILLE, c.ETAT,
	c.FONCTION, c.SITA, c.NOTE, c.DEFAUT, c.[USER], c.[DATE], DEPARTEMENT.LIBELLE AS DEPARTEMENT
FROM CONTACT c LEFT JOIN DEPARTEMENT ON DEPARTEMENT.IDDEPARTEMENT = c.IDDEPARTEMENT
GO

-- Stock analysis (grid 2098, CStore.getStockAnalysis; frm_stockAnalysis filters on iddepot, pn, sn, bn, internalnumber, idcond,
-- daterece and status): every receipt line with its stock in the part's base unit; STATUS is VRECEIPTENTRY's LGNESTATUS.
CREATE VIEW [dbo].[VSTOCKANALYSIS] AS
SELECT l.IDDEPOT AS iddepot, l.IDLGNE AS idlgne, l.IDREF AS idref, l.IDRECE AS idrece, l.IDCOND AS idcond, ref.PN AS pn,
	d.LIBELLE AS description, cd.LIBELLE AS condition, l.SN AS sn, l.BN AS bn, l.INTERNALNUMBER AS internalnumber,
	l.QTEUOMBASE AS qterece, uomBase.LIBELLE AS uom, ISNULL(dispo.QTESTOCKUOMBASE, 0) AS qtestock,
	ISNULL(dispo.QTEDISPOUOMBASE, 0) AS qtedispo, r.DATERECE AS daterece, rfSite.CODE AS RF,
	case when isnull(qtestock,0)=0 then 'Sold out' else 
	case when isnull(qtedispo,0) = 0 then 'Reserved' else
	case when l.availableforsale=0 then 'Not for Sale' else 
	case when l.idcond=11 or l.discrepancy=1 then 'Not Available' else 
	'Available' end end end  end as STATUS,
	fabriquant.CODENAME AS MANUFACTUROR, dbo.GET_DISTRIBUTOR_FROM_IDLGNE(l.IDLGNE) AS DISTRIBUTOR,
	dbo.GET_CUSTOMER_FROM_IDLGNE(l.IDLGNE) AS CUSTOMER
FROM LGNE l LEFT JOIN LGNEDISPO dispo ON dispo.IDLGNE = l.IDLGNE LEFT JOIN REF ON REF.IDREF = l.IDREF
	LEFT JOIN DESCRIPTION d ON d.IDDESCRIPTION = REF.IDDESCRIPTION LEFT JOIN COND cd ON cd.IDCOND = l.IDCOND
	LEFT JOIN UOM uomBase ON uomBase.IDUOM = REF.IDUOMBASE LEFT JOIN RECE r ON r.IDRECE = l.IDRECE
	LEFT JOIN TIERS rfSite ON rfSite.IDTIERS = r.IDSITE LEFT JOIN VTIERS fabriquant ON fabriquant.IDTIERS = REF.IDFABRICANT
GO

-- Database gaps (issue 19)
-- Credit notes of vendors (FRM_Liste, grid 2127 of the 010_SPMDBUpdater script 2.1.73.x), as VLISTE_FACTUREFOUR lists invoices;
-- STATUT is the status id, as the list's typed table (dts_listeCNF) holds it in an Integer column.
CREATE VIEW [dbo].[VLIST_CNF] AS
SELECT FACTURE.IDFACTURE, FACTURE.IDTYPEFACTURE, FACTURE.NUMDOC, TIERS.CODE + ' - ' + TIERS.NOM AS TIERS, FACTURE.REFTIERS AS REFFOUR,
	FACTURE.IDSTATUT, FACTURE.IDSTATUT AS STATUT, BANETTE.LIBELLE AS BANETTE, FACTURE.DATEDEBUTECH, FACTURE.DATEECH
FROM FACTURE
LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS
LEFT JOIN BANETTE ON FACTURE.IDBANETTE = BANETTE.IDBANETTE
WHERE FACTURE.IDTYPEFACTURE = 4
GO

-- Credit notes of customers (grid 2116, CCustomerInvoice.getListeCNC), as VLISTE_FACTURECLIENT lists invoices;
-- STATUT is the status id, as the list's typed table (dts_listeCNC) holds it in an Integer column.
CREATE VIEW [dbo].[VLIST_CNC] AS
SELECT FACTURE.IDFACTURE, FACTURE.IDTYPEFACTURE, FACTURE.NUMDOC, TIERS.CODE + ' - ' + TIERS.NOM AS TIERS, FACTURE.REFTIERS AS REFFOUR,
	FACTURE.IDSTATUT, FACTURE.IDSTATUT AS STATUT, BANETTE.LIBELLE AS BANETTE, FACTURE.DATEDEBUTECH, FACTURE.DATEECH
FROM FACTURE
LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS
LEFT JOIN BANETTE ON FACTURE.IDBANETTE = BANETTE.IDBANETTE
WHERE FACTURE.IDTYPEFACTURE = 3
GO

-- Stock tools, parameters and users (issue 23)
-- Package receipt (frm_packageReceipt, CReceipt.getUnpacking, grid 2205): the PO lines still to receive, with their
-- last reminder (unpacking state) and the requisition they serve.
CREATE VIEW [dbo].[VRECEIPT_UNPACKING] AS
SELECT lf.IDREF AS idref, cf.IDSITE AS idsite, cf.IDCMDFOUR AS idcmdfour, cf.IDFOUR AS idfour, cf.NUMDOC AS [PO#],
	four.CODE AS VENDOR_CODE, four.NOM AS VENDOR_NAME, REF.PN, d.LIBELLE AS description, lf.QTE AS QTY_ORDERED, uom.LIBELLE AS uom,
	lf.QTE - ISNULL((SELECT SUM(LGNE.QTE) FROM LGNE WHERE LGNE.IDLGNCMDFOUR = lf.IDLGNCMDFOUR), 0) AS QTY_OUTSTANDING,
	r.ID, r.PHYSICALLYRECEIVED, r.PARTIALLYRECEIVED, r.DATEPHYSICALLY, NULL AS QTY_PARTIALLY, r.AWB, NULL AS STORE_COMMENT,
	NULL AS IDUNPACK_BY, NULL AS UNPACK_BY, cc.NUMDOC AS [REQ#], cli.CODE AS CLIENT_CODE, cli.NOM AS CLIENT_NAME,
	cf.IDCRITICITE, crit.LIBELLE AS CRITICITE, DATEADD(day, ISNULL(lc.DELAIS, 0), cc.DATERECEPTIONCMD) AS REQ_EXPECTED_SHIPPING_DATE
FROM LGNCMDFOUR lf INNER JOIN CMDFOUR cf ON cf.IDCMDFOUR = lf.IDCMDFOUR LEFT JOIN TIERS four ON four.IDTIERS = cf.IDFOUR
	LEFT JOIN REF ON REF.IDREF = lf.IDREF LEFT JOIN DESCRIPTION d ON d.IDDESCRIPTION = REF.IDDESCRIPTION LEFT JOIN UOM uom ON uom.IDUOM = lf.IDUOM
	LEFT JOIN REMINDER r ON r.ID = (SELECT MAX(ID) FROM REMINDER WHERE REMINDER.IDLGNCMDFOUR = lf.IDLGNCMDFOUR)
	LEFT JOIN LGNCMDCLIENT lc ON lc.IDLGNCMDCLIENT = lf.IDLGNCMDCLIENT LEFT JOIN CMDCLIENT cc ON cc.IDCMDCLIENT = lc.IDCMDCLIENT
	LEFT JOIN TIERS cli ON cli.IDTIERS = cc.IDCLIENT LEFT JOIN CRITICITE crit ON crit.IDCRITICITE = cf.IDCRITICITE
WHERE lf.SELECTION = 1 AND lf.QTE > ISNULL((SELECT SUM(LGNE.QTE) FROM LGNE WHERE LGNE.IDLGNCMDFOUR = lf.IDLGNCMDFOUR), 0)
GO

-- Repair and exchange windows (issue 21)
-- Contacts of a third party, copied into a new repair or exchange document that has none (grid 2013, CRepair.saveContacts).
CREATE VIEW [dbo].[VREP_CONTACT_TIERS] AS
SELECT IDCONTACT AS ID, IDCONTACT AS IDCONTACTORIGINE, IDPAYS, IDTIERS, IDSITE, IDDEPARTEMENT, CAST(NULL AS int) AS IDDOCPARENT, NOM, PRENOM, MOBILE, TEL,
	DOMICILE, FAX, MAIL, ADRESSE1, ADRESSE2, ADRESSE3, ZC, VILLE, ETAT, FONCTION, SITA, NOTE, DEFAUT, CAST(NULL AS varchar(1000)) AS DEPARTEMENT
FROM CONTACT
GO
-- Header of a repair requisition (grid 2009): the columns of REP_CMDCLIENT, the author's name from its user.
CREATE VIEW [dbo].[VREP_CMDCLIENT] AS
SELECT c.ID, c.IDCRITICITE, c.IDCLIENT, c.IDSITE, c.IDSTATUT, c.IDNUMDOC, c.IDUSER_STATUT, c.IDMODEPAIEMENT, c.IDDELAISPAIEMENT, c.IDTVA, c.IDDEVISE, c.IDBANETTE, c.IDFORMAT, c.COMMENTAIRE, c.REFCLIENT, c.DATECMD, c.DATERECEPTIONCMD, c.NUMDOC, u.PRENOM + ' ' + u.NOM AS USER_DOC, c.CRITICITE, c.STATUT, c.USER_STATUT, c.BANETTE, c.BANETTEDESCRIPTION, c.IDCHOIXCLIENT, c.IDUSER_DOC, c.QUOTE, c.CUST_ACKNOWLEDGMENT, c.DSToRepairShop, c.DSToCustomer
FROM REP_CMDCLIENT c LEFT JOIN UTILISATEUR u ON u.IDUTILISATEUR = c.IDUSER_DOC
GO

-- Requisition, PO and receipt (issue 20)
-- Purchase order list of grid 2109 (CPO.getListe, dts_listeCmdFour.TBL_VLIST_CMDFOUR), with IDFOUR for its filter
CREATE view [dbo].[VLIST_CMDFOUR]
AS
select c.idcmdfour, c.numdoc, 0 as intersite, c.dropshipment, four.code, four.nom, c.reffour, c.operateur
,c.idstatut, c.idstatut as statut, c.idcriticite, criticite.libelle as criticite, site.nom as site
,c.datecmd, c.dateech, c.datelimite, c.dateclot, c.idfour, c.idsite
from cmdfour c
left join tiers four on four.idtiers = c.idfour
left join tiers site on site.idtiers = c.idsite
left join criticite on criticite.idcriticite = c.idcriticite
GO

-- Work orders (issue 24)
-- Header of a work order (grid 2074, CWorkOrder): the columns of KIT_WORKORDER, its kit's PN, the author's name, the
-- quantity in the kit's base unit (QTY / coefficient of its unit, 1 for the base unit), its requisition and number.
ALTER VIEW [dbo].[VKIT_WORKORDER] AS
SELECT w.*, REF.PN, u.PRENOM + ' ' + u.NOM AS USER_DOC, w.QTY / ISNULL(UOMPN.VALEUR, 1) AS QTYUOMBASE,
	(SELECT TOP 1 CMDCLIENT.IDCMDCLIENT FROM CMDCLIENT WHERE CMDCLIENT.IDKIT_WORKORDER = w.ID) AS IDCMDCLIENT,
	(SELECT TOP 1 CMDCLIENT.NUMDOC FROM CMDCLIENT WHERE CMDCLIENT.IDKIT_WORKORDER = w.ID) AS NUMDOCREQ
FROM KIT_WORKORDER w LEFT JOIN REF ON REF.IDREF = w.IDREF LEFT JOIN UTILISATEUR u ON u.IDUTILISATEUR = w.IDUSER_DOC
	LEFT JOIN UOMPN ON UOMPN.IDREF = w.IDREF AND UOMPN.IDUOM = w.IDUOM
GO
-- Work order list (grid 2075, Stock > Wo > List)
ALTER VIEW [dbo].[VKIT_LISTEWO] AS
SELECT ID AS IDWO, NUMDOC, IDSTATUT, DATE_CREATION, DATE_DEADLINE, PN AS KIT, QTY, USER_DOC, IDSTATUT AS STATUT
FROM VKIT_WORKORDER
GO
-- Parts of the kit of a work order (grid 2076, CWorkOrder.getKitDetailsByWorkOrder): needed for its kits (per kit x
-- kits in base unit), asked on its requisition, booked for it (RESESTOCK of its requisition lines), sent to the
-- workshop (lines of its deliveries); the kits that the booked and the sent parts make; what is not yet asked
-- (missing) and what is asked but neither booked nor sent (not in stock).
CREATE VIEW [dbo].[VKIT_DETAIL] AS
SELECT d.IDKIT_WORKORDER, d.IDREF, d.PN, d.QTYPERKIT, d.IDUOM, d.RANG, d.QTYNEEDED, d.QTYREQ, d.QTYAVAILABLE, d.QTYUSEDBYWORKORDER,
	CASE WHEN d.QTYPERKIT > 0 THEN CAST(FLOOR(d.QTYAVAILABLE * 1.0 / d.QTYPERKIT) AS int) ELSE 0 END AS NBKITAVAILABLE,
	CASE WHEN d.QTYPERKIT > 0 THEN d.QTYUSEDBYWORKORDER * 1.0 / d.QTYPERKIT ELSE 0 END AS NBKITUSEDBYWORKORDER,
	CASE WHEN d.QTYNEEDED > d.QTYREQ THEN d.QTYNEEDED - d.QTYREQ ELSE 0 END AS QTYMISSING,
	CASE WHEN d.QTYREQ > d.QTYAVAILABLE + d.QTYUSEDBYWORKORDER THEN d.QTYREQ - d.QTYAVAILABLE - d.QTYUSEDBYWORKORDER ELSE 0 END AS QTYNOTINSTOCK
FROM (SELECT w.ID AS IDKIT_WORKORDER, KIT.IDREF, REF.PN, KIT.QTE AS QTYPERKIT, KIT.IDUOM, KIT.RANG, KIT.QTE * ISNULL(w.QTYUOMBASE, 0) AS QTYNEEDED,
	ISNULL((SELECT SUM(l.QTE) FROM LGNCMDCLIENT l INNER JOIN CMDCLIENT c ON c.IDCMDCLIENT = l.IDCMDCLIENT WHERE c.IDKIT_WORKORDER = w.ID AND l.IDREF = KIT.IDREF AND ISNULL(l.KIT, 0) = 0), 0) AS QTYREQ,
	ISNULL((SELECT SUM(RESESTOCK.QTEUOMBASE) FROM RESESTOCK INNER JOIN LGNCMDCLIENT l ON l.IDLGNCMDCLIENT = RESESTOCK.IDLGNCMDCLIENT INNER JOIN CMDCLIENT c ON c.IDCMDCLIENT = l.IDCMDCLIENT WHERE c.IDKIT_WORKORDER = w.ID AND l.IDREF = KIT.IDREF), 0) AS QTYAVAILABLE,
	ISNULL((SELECT SUM(LGNS.QTEUOMBASE) FROM EXP INNER JOIN LGNEXPCLIENT ON LGNEXPCLIENT.IDEXP = EXP.IDEXP INNER JOIN LGNS ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS WHERE EXP.IDKIT_WORKORDER = w.ID AND LGNS.IDREF = KIT.IDREF), 0) AS QTYUSEDBYWORKORDER
	FROM VKIT_WORKORDER w INNER JOIN KIT ON KIT.IDKIT = w.IDREF LEFT JOIN REF ON REF.IDREF = KIT.IDREF) d
GO
-- Parts of a kit before its work order is saved (grid 2077, CWorkOrder.getKitDetailsByIDRef, by the kit's IDREF)
CREATE VIEW [dbo].[VKIT_DETAILREF] AS
SELECT KIT.IDKIT, KIT.IDREF, REF.PN, KIT.QTE AS QTYPERKIT, KIT.IDUOM, KIT.RANG
FROM KIT LEFT JOIN REF ON REF.IDREF = KIT.IDREF
GO
-- Kits of a work order (grid 2079, CWorkOrder.getSynthese): ordered by it (its quantity in the kit's base unit), booked (the fewest kits that
-- the booked parts make), in the workshop (the fewest that the sent parts make) less those made (its receipts, 0 when
-- none: the progress bar of Frm_WorkOrder is bound to it).
ALTER VIEW [dbo].[VKIT_SYNTHESE] AS
SELECT s.ID, s.NBKITORDERED, s.NBKITAVAILABLE, s.NBKITUSEDBYWORKORDER, s.NBKITUSEDBYWORKORDER - s.NBKITCREATED AS NBKITINPROGRESS, s.NBKITCREATED
FROM (SELECT KIT_WORKORDER.ID,
	(SELECT w.QTYUOMBASE FROM VKIT_WORKORDER w WHERE w.ID = KIT_WORKORDER.ID) AS NBKITORDERED,
	(SELECT MIN(d.NBKITAVAILABLE) FROM VKIT_DETAIL d WHERE d.IDKIT_WORKORDER = KIT_WORKORDER.ID) AS NBKITAVAILABLE,
	(SELECT MIN(d.NBKITUSEDBYWORKORDER) FROM VKIT_DETAIL d WHERE d.IDKIT_WORKORDER = KIT_WORKORDER.ID) AS NBKITUSEDBYWORKORDER,
	ISNULL((SELECT SUM(LGNE.QTE) FROM LGNE INNER JOIN RECE ON RECE.IDRECE = LGNE.IDRECE WHERE RECE.IDKIT_WORKORDER = KIT_WORKORDER.ID), 0) AS NBKITCREATED
	FROM KIT_WORKORDER) s
GO
-- Repair and exchange windows (issue 21)
-- Receipts and deliveries of the repair documents (grids 2026 and 2027, CRepair.getRFDNListe): one row a selected line,
-- RF 1 for a receipt; a repair order's documents count for its requisition too.
CREATE VIEW [dbo].[VREP_RFDN_CMDCLIENT_PLUS_CMDFOUR] AS
SELECT RECE.IDREP_CMDFOUR, COALESCE(RECE.IDREP_CMDCLIENT, REP_CMDFOUR.IDREP_CMDCLIENT) AS IDREP_CMDCLIENT, RECE.IDRECE, NULL AS IDEXP,
	LGNE.IDLGNE, NULL AS IDLGNS, 1 AS RF, RECE.NUMDOC, RECE.DATERECE AS [DATE], TYPEE.LIBELLE AS [TYPE], LGNE.QTE, LGNE.SN, LGNE.BN,
	RECE.AWB, TIERS.NOM AS FORWARDINGAGENT, RECE.IM4IM5 AS IMPORTEXPORTDOC, COND.LIBELLE AS COND, LGNE.AMDT, LGNE.CSN, LGNE.TSN, LGNE.CSO, LGNE.TSO, LGNE.INTERNALNUMBER
FROM RECE INNER JOIN LGNESEL LGNE ON LGNE.IDRECE = RECE.IDRECE
LEFT JOIN REP_CMDFOUR ON REP_CMDFOUR.ID = RECE.IDREP_CMDFOUR
LEFT JOIN TYPEE ON TYPEE.IDTYPEE = RECE.IDTYPEE
LEFT JOIN TIERS ON TIERS.IDTIERS = RECE.IDTRANS
LEFT JOIN COND ON COND.IDCOND = LGNE.IDCOND
UNION ALL
SELECT EXP.IDREP_CMDFOUR, COALESCE(EXP.IDREP_CMDCLIENT, REP_CMDFOUR.IDREP_CMDCLIENT), NULL, EXP.IDEXP,
	LGNE.IDLGNE, LGNS.IDLGNS, 0, EXP.NUMDOC, EXP.DATEEXP, TYPES.LIBELLE, LGNS.QTE, LGNE.SN, LGNE.BN,
	EXP.AWB, TIERS.NOM, EXP.EX1EUR1, COND.LIBELLE, LGNE.AMDT, LGNE.CSN, LGNE.TSN, LGNE.CSO, LGNE.TSO, LGNE.INTERNALNUMBER
FROM EXP INNER JOIN LGNEXPCLIENT ON LGNEXPCLIENT.IDEXP = EXP.IDEXP
INNER JOIN LGNSSEL LGNS ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS
LEFT JOIN ES ON ES.IDLGNS = LGNS.IDLGNS
LEFT JOIN LGNE ON LGNE.IDLGNE = ES.IDLGNE
LEFT JOIN REP_CMDFOUR ON REP_CMDFOUR.ID = EXP.IDREP_CMDFOUR
LEFT JOIN TYPES ON TYPES.IDTYPES = EXP.IDTYPES
LEFT JOIN TIERS ON TIERS.IDTIERS = EXP.IDTRANS
LEFT JOIN COND ON COND.IDCOND = LGNE.IDCOND
GO
-- Receipts and deliveries of the exchange documents (grids 2059 and 2060, CRepair.getRFDNListe), as those of the repairs:
-- the documents of an exchange order or of a repair order made for a customer exchange count for that exchange too.
CREATE VIEW [dbo].[VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR] AS
SELECT COALESCE(RECE.IDEXC_CMDCLIENT, EXC_CMDFOUR.IDEXC_CMDCLIENT, REP_CMDFOUR.IDEXC_CMDCLIENT) AS IDEXC_CMDCLIENT, RECE.IDEXC_CMDFOUR,
	RECE.IDREP_CMDFOUR, RECE.IDRECE, NULL AS IDEXP, LGNE.IDLGNE, NULL AS IDLGNS, LGNE.IDCOND, 1 AS RF, RECE.NUMDOC, RECE.DATERECE AS [DATE],
	TYPEE.LIBELLE AS [TYPE], LGNE.QTE, LGNE.SN, LGNE.BN, RECE.AWB, TIERS.NOM AS FORWARDINGAGENT, RECE.IM4IM5 AS IMPORTEXPORTDOC,
	COND.LIBELLE AS COND, LGNE.AMDT, LGNE.CSN, LGNE.TSN, LGNE.CSO, LGNE.TSO, LGNE.INTERNALNUMBER
FROM RECE INNER JOIN LGNESEL LGNE ON LGNE.IDRECE = RECE.IDRECE
LEFT JOIN EXC_CMDFOUR ON EXC_CMDFOUR.ID = RECE.IDEXC_CMDFOUR
LEFT JOIN REP_CMDFOUR ON REP_CMDFOUR.ID = RECE.IDREP_CMDFOUR
LEFT JOIN TYPEE ON TYPEE.IDTYPEE = RECE.IDTYPEE
LEFT JOIN TIERS ON TIERS.IDTIERS = RECE.IDTRANS
LEFT JOIN COND ON COND.IDCOND = LGNE.IDCOND
UNION ALL
SELECT COALESCE(EXP.IDEXC_CMDCLIENT, EXC_CMDFOUR.IDEXC_CMDCLIENT, REP_CMDFOUR.IDEXC_CMDCLIENT), EXP.IDEXC_CMDFOUR,
	EXP.IDREP_CMDFOUR, NULL, EXP.IDEXP, LGNE.IDLGNE, LGNS.IDLGNS, LGNE.IDCOND, 0, EXP.NUMDOC, EXP.DATEEXP,
	TYPES.LIBELLE, LGNS.QTE, LGNE.SN, LGNE.BN, EXP.AWB, TIERS.NOM, EXP.EX1EUR1,
	COND.LIBELLE, LGNE.AMDT, LGNE.CSN, LGNE.TSN, LGNE.CSO, LGNE.TSO, LGNE.INTERNALNUMBER
FROM EXP INNER JOIN LGNEXPCLIENT ON LGNEXPCLIENT.IDEXP = EXP.IDEXP
INNER JOIN LGNSSEL LGNS ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS
LEFT JOIN ES ON ES.IDLGNS = LGNS.IDLGNS
LEFT JOIN LGNE ON LGNE.IDLGNE = ES.IDLGNE
LEFT JOIN EXC_CMDFOUR ON EXC_CMDFOUR.ID = EXP.IDEXC_CMDFOUR
LEFT JOIN REP_CMDFOUR ON REP_CMDFOUR.ID = EXP.IDREP_CMDFOUR
LEFT JOIN TYPES ON TYPES.IDTYPES = EXP.IDTYPES
LEFT JOIN TIERS ON TIERS.IDTIERS = EXP.IDTRANS
LEFT JOIN COND ON COND.IDCOND = LGNE.IDCOND
GO
-- Prints, the item window and work orders (issue 43)
-- Site header of the prints (grid 2041, CSite.getCoordOutletForPrint): the site's code, name and main address, its web site
-- and its print details (INFOSSITE_PRINT); REG and APE are held nowhere.
CREATE VIEW [dbo].[VCOORD_OUTLET_FOR_PRINT] AS
SELECT t.IDTIERS, t.CODE AS code, t.NOM AS nom, p.VAT, CAST(NULL AS varchar(1000)) AS REG, c.ADRESSE1 AS adresse1, p.SIRET,
	CAST(NULL AS varchar(1000)) AS APE, c.ADRESSE2 AS adresse2, c.ADRESSE3 AS adresse3, c.ZC AS zc, c.VILLE AS ville, c.ETAT AS etat,
	PAYS.LIBELLE AS pays, c.TEL AS tel, c.FAX AS fax, c.MAIL AS mail, i.SITEWEB AS siteweb, p.CAPITAL
FROM INFOSSITE i INNER JOIN TIERS t ON t.IDTIERS = i.IDTIERS
LEFT JOIN COORD c ON c.IDTIERS = t.IDTIERS AND c.IDTYPE = 1 AND c.DEFAUT = 1
LEFT JOIN PAYS ON PAYS.IDPAYS = c.IDPAYS
LEFT JOIN INFOSSITE_PRINT p ON p.IDTIERS = t.IDTIERS
GO
-- Delivery note print: the customer of a requisition and its delivery address (grid 2101, CCmdClient.getDeliveryAdress_Print).
CREATE VIEW [dbo].[VCMDCLIENT_DELIVERYADRESS_PRINT] AS
SELECT c.IDCMDCLIENT, t.NOM, t.CODE, i.LADRESSE1 AS ADRESSE1, i.LADRESSE2 AS ADRESSE2, i.LADRESSE3 AS ADRESSE3, i.LZC AS ZC, i.LVILLE AS VILLE,
	PAYS.LIBELLE AS PAYS, i.LTEL AS TEL, i.LFAX AS FAX, i.LMAIL AS MAIL
FROM CMDCLIENT c LEFT JOIN TIERS t ON t.IDTIERS = c.IDCLIENT
LEFT JOIN INFOSCMDCLIENT i ON i.IDCMDCLIENT = c.IDCMDCLIENT
LEFT JOIN PAYS ON PAYS.IDPAYS = i.LIDPAYS
GO
-- Delivery note print of a repair order (grid 2202): the repair shop and the order's repair address, where the part goes.
CREATE VIEW [dbo].[VREP_CMDFOUR_DELIVERYADRESS_PRINT] AS
SELECT f.ID, t.NOM, t.CODE, a.ADRESSE1, a.ADRESSE2, a.ADRESSE3, a.ZC, a.VILLE, PAYS.LIBELLE AS PAYS, a.TEL, a.FAX, a.MAIL
FROM REP_CMDFOUR f LEFT JOIN TIERS t ON t.IDTIERS = f.IDTIERS_REPAIRSHOP
LEFT JOIN REP_INFOSREPAIRCMDFOUR a ON a.IDDOCPARENT = f.ID
LEFT JOIN PAYS ON PAYS.IDPAYS = a.IDPAYS
GO
-- Delivery note print: its header (grid 2203, CDelivery.getExp_Print): the user who saved it, its forwarding agent and the
-- customer invoice of its lines.
CREATE VIEW [dbo].[VEXP_PRINT] AS
SELECT e.IDEXP, e.NUMDOC, e.DATEEXP, e.COCENCLOSED, u.PRENOM, u.NOM, e.COMMENTAIRE, tr.CODE AS TRANS_CODE, tr.NOM AS TRANS_NOM, e.EX1EUR1,
	e.DATEDOCDOUANE, (SELECT TOP 1 f.NUMDOC FROM LGNEXPCLIENT l INNER JOIN LGNFACTURE lf ON lf.IDLGN = l.IDLGNS
		INNER JOIN FACTURE f ON f.IDFACTURE = lf.IDFACTURE AND f.IDTYPEFACTURE = 1 WHERE l.IDEXP = e.IDEXP) AS INVOICE, e.AWB
FROM EXP e LEFT JOIN UTILISATEUR u ON u.IDUTILISATEUR = e.[USER]
LEFT JOIN TIERS tr ON tr.IDTIERS = e.IDTRANS
GO
-- Delivery note print: its shipped lines (grid 2204, CDelivery.getLgns_Print), with the received line each one takes.
CREATE VIEW [dbo].[VLGNS_PRINT] AS
SELECT x.IDEXP, REF.PN, d.LIBELLE AS DESCRIPTION, s.RANG, s.QTE, UOM.LIBELLE AS UOM, COND.LIBELLE AS CONDITION, e.SN, e.BN, e.INTERNALNUMBER
FROM LGNEXPCLIENT x INNER JOIN LGNSSEL s ON s.IDLGNS = x.IDLGNS
LEFT JOIN ES ON ES.IDLGNS = s.IDLGNS
LEFT JOIN LGNE e ON e.IDLGNE = ES.IDLGNE
LEFT JOIN REF ON REF.IDREF = s.IDREF
LEFT JOIN DESCRIPTION d ON d.IDDESCRIPTION = REF.IDDESCRIPTION
LEFT JOIN UOM ON UOM.IDUOM = s.IDUOM
LEFT JOIN COND ON COND.IDCOND = e.IDCOND
GO
-- Repair order print: its line (grid 2040, RSRepairCmdFour.getLgnRoForPrint); the serial and batch numbers of the part received
-- for its repair requisition line, else the serial number expected there.
CREATE VIEW [dbo].[VREP_LGN_PRINT_RO] AS
SELECT l.IDDOCPARENT, REF.PN AS pn, d.LIBELLE AS description, COND.LIBELLE AS condition,
	ISNULL((SELECT TOP 1 LGNE.SN FROM LGNE WHERE LGNE.IDREP_LGNCMDCLIENT = l.IDREP_LGNCMDCLIENT), rc.SNATTENDU) AS sn,
	(SELECT TOP 1 LGNE.BN FROM LGNE WHERE LGNE.IDREP_LGNCMDCLIENT = l.IDREP_LGNCMDCLIENT) AS bn, l.PRIXUNIT AS prixunit
FROM REP_LGNCMDFOUR l LEFT JOIN REF ON REF.IDREF = l.IDREF
LEFT JOIN DESCRIPTION d ON d.IDDESCRIPTION = REF.IDDESCRIPTION
LEFT JOIN COND ON COND.IDCOND = l.IDCOND
LEFT JOIN REP_LGNCMDCLIENT rc ON rc.ID = l.IDREP_LGNCMDCLIENT
GO
-- Parts sent to the workshop for a work order (grid 2080): the shipped lines of its deliveries.
CREATE VIEW [dbo].[VKIT_PARTSINWORKSHOP] AS
SELECT e.IDKIT_WORKORDER, e.IDEXP AS idexp, e.NUMDOC AS numdoc, REF.PN AS pn, s.QTE AS qte, UOM.LIBELLE AS UOM, COND.LIBELLE AS CONDITION,
	l.SN, l.BN, e.DATEEXP AS dateexp
FROM EXP e INNER JOIN LGNEXPCLIENT x ON x.IDEXP = e.IDEXP
INNER JOIN LGNSSEL s ON s.IDLGNS = x.IDLGNS
LEFT JOIN ES ON ES.IDLGNS = s.IDLGNS
LEFT JOIN LGNE l ON l.IDLGNE = ES.IDLGNE
LEFT JOIN REF ON REF.IDREF = s.IDREF
LEFT JOIN UOM ON UOM.IDUOM = s.IDUOM
LEFT JOIN COND ON COND.IDCOND = l.IDCOND
WHERE e.IDKIT_WORKORDER IS NOT NULL
GO
-- Kits received from the workshop for a work order (grid 2081): the lines of its receipts.
CREATE VIEW [dbo].[VKIT_RECEIVEDFROMWORKSHOP] AS
SELECT r.IDKIT_WORKORDER, r.IDRECE, r.NUMDOC, REF.PN, l.QTE, UOM.LIBELLE AS UOM, COND.LIBELLE AS CONDITION, l.SN, l.BN, r.DATERECE
FROM RECE r INNER JOIN LGNE l ON l.IDRECE = r.IDRECE
LEFT JOIN REF ON REF.IDREF = l.IDREF
LEFT JOIN UOM ON UOM.IDUOM = l.IDUOM
LEFT JOIN COND ON COND.IDCOND = l.IDCOND
WHERE r.IDKIT_WORKORDER IS NOT NULL
GO
-- Work orders of a kit (grid 2082, the work-order tab of a requisition line's information window).
CREATE VIEW [dbo].[VKIT_PNINFOSREQ] AS
SELECT w.IDREF, w.ID, w.IDUOM, w.IDCOND, w.IDDEVISE, w.NUMDOC, COND.LIBELLE AS CONDITION, w.QTY, UOM.LIBELLE AS UOM, w.UNITPRICE,
	DEVISE.LIBELLE AS DEVISE
FROM KIT_WORKORDER w LEFT JOIN COND ON COND.IDCOND = w.IDCOND
LEFT JOIN UOM ON UOM.IDUOM = w.IDUOM
LEFT JOIN DEVISE ON DEVISE.IDDEVISE = w.IDDEVISE
GO
