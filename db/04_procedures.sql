-- SPM database schema, version 2.6.1.3: stored procedures.

-- Procedures that the code calls (EXEC ...) and that nothing defines: written from what their
-- callers pass and read back, in their plainest working form.

-- Quantity on order for a PN in a depot: open purchase-order lines (status below 35) less what was received.
CREATE PROCEDURE [dbo].[CALCULQTECMD] @idref int, @iddepot int
AS
BEGIN
	UPDATE STOCK SET QTECMD = ISNULL((SELECT SUM(LGNCMDFOUR.QTE) FROM LGNCMDFOUR INNER JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR
		WHERE LGNCMDFOUR.IDREF = @idref AND LGNCMDFOUR.IDDEPOTRECE = @iddepot AND CMDFOUR.IDSTATUT < 35), 0)
		- ISNULL((SELECT SUM(LGNE.QTE) FROM LGNE INNER JOIN LGNCMDFOUR ON LGNCMDFOUR.IDLGNCMDFOUR = LGNE.IDLGNCMDFOUR INNER JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR
		WHERE LGNCMDFOUR.IDREF = @idref AND LGNCMDFOUR.IDDEPOTRECE = @iddepot AND CMDFOUR.IDSTATUT < 35), 0)
	WHERE IDREF = @idref AND IDDEPOT = @iddepot
END
GO

-- Stock, reserved and available quantities of a PN per depot, recomputed from the receipt lines.
CREATE PROCEDURE [dbo].[CALCULQTEPN] @idref int
AS
BEGIN
	UPDATE STOCK SET QTESTOCK = ISNULL((SELECT SUM(LGNESTOCK.QTEUOMBASE) FROM LGNESTOCK WHERE LGNESTOCK.IDREF = @idref AND LGNESTOCK.IDDEPOT = STOCK.IDDEPOT), 0),
		QTERESE = ISNULL((SELECT SUM(LGNEDISPO.QTERESERVEUOMBASE) FROM LGNEDISPO WHERE LGNEDISPO.IDREF = @idref AND LGNEDISPO.IDDEPOT = STOCK.IDDEPOT), 0)
	WHERE IDREF = @idref
	SELECT * FROM STOCK WHERE IDREF = @idref
END
GO

-- Requisitions per site and month of a year: the month names, the sites, then one count per site and month.
CREATE PROCEDURE [dbo].[CALCULSTATISTIQUES_NBREQ_SITE_MOIS] @annee int, @intersite int
AS
BEGIN
	SELECT LIBELLE FROM (SELECT 0 AS N, 'SITE' AS LIBELLE UNION ALL SELECT IDMOIS, LIBELLE FROM MOIS) m ORDER BY N
	SELECT INFOSSITE.IDTIERS FROM INFOSSITE ORDER BY INFOSSITE.IDTIERS
	SELECT CASE WHEN m.ID = 0 THEN (SELECT CODE FROM TIERS WHERE TIERS.IDTIERS = s.IDTIERS)
		ELSE CAST((SELECT COUNT(*) FROM CMDCLIENT c WHERE c.IDSITE = s.IDTIERS AND YEAR(c.DATECMD) = @annee AND MONTH(c.DATECMD) = m.ID
			AND (@intersite = 1 OR NOT EXISTS (SELECT 1 FROM INFOSSITE i WHERE i.IDTIERS = c.IDCLIENT))) AS varchar(20)) END AS VALEUR
	FROM INFOSSITE s CROSS JOIN (SELECT 0 AS ID UNION ALL SELECT IDMOIS FROM MOIS) m
	ORDER BY s.IDTIERS, m.ID
END
GO

-- Reminder of a PO line copied onto the line it was consolidated into.
CREATE PROCEDURE [dbo].[COPYREMINDER] @idlgncmdfourorigine int, @idlgncmdfourconso int
AS
BEGIN
	INSERT INTO REMINDER (IDLGNCMDFOUR, OK, DATERAPPEL, PARTIALLYRECEIVED, PHYSICALLYRECEIVED, AWB, OPERATEUR, DATEENVOI, COMMENT, DATEPHYSICALLY, DATE, [USER])
	SELECT @idlgncmdfourconso, OK, DATERAPPEL, PARTIALLYRECEIVED, PHYSICALLYRECEIVED, AWB, OPERATEUR, DATEENVOI, COMMENT, DATEPHYSICALLY, GETDATE(), [USER]
	FROM REMINDER WHERE IDLGNCMDFOUR = @idlgncmdfourorigine
END
GO

-- Bin of a PN in a store at import: the bin is created when asked and missing, then set on the stock row.
CREATE PROCEDURE [dbo].[UPDATE_BIN_STOCKIMPORT] @idref int, @idstore int, @bin varchar(1000), @createbin int, @iduser int
AS
BEGIN
	DECLARE @idloc int
	SET @idloc = (SELECT TOP 1 IDLOCALISATION FROM LOCALISATION WHERE LIBELLE = @bin)
	IF @idloc IS NULL AND @createbin = 1
	BEGIN
		SET @idloc = (SELECT ISNULL(MAX(IDLOCALISATION), 0) + 1 FROM LOCALISATION)
		INSERT INTO LOCALISATION (IDLOCALISATION, LIBELLE, [USER], DATE) VALUES (@idloc, @bin, @iduser, GETDATE())
	END
	IF NOT @idloc IS NULL
		UPDATE STOCK SET IDLOCALISATION = @idloc, [USER] = @iduser, DATE = GETDATE() WHERE IDREF = @idref AND IDDEPOT = @idstore
END
GO

-- Alternate PNs of the PN of an invoice line, as one string.
CREATE PROCEDURE [dbo].[GETALTTOFROMLGNFACTURE] @idlgnfacture int
AS
BEGIN
	SELECT TOP 1 REF.PN FROM LGNFACTURE INNER JOIN INTERCHANGE ON INTERCHANGE.IDREF2 = LGNFACTURE.IDREF INNER JOIN REF ON REF.IDREF = INTERCHANGE.IDREF1
	WHERE LGNFACTURE.IDLGNFACTURE = @idlgnfacture
END
GO

-- Currencies with the rate in force on the day (the last one entered up to it) and the reference currency.
CREATE PROCEDURE [dbo].[GETCURRENCYRATE] @date datetime
AS
BEGIN
	SELECT DEVISE.IDDEVISE, DEVISE.LIBELLE, DEVISE.TAUXSECU, TAUX.TAUX, TAUX.IDDEVISEREF, DREF.LIBELLE AS DEVISEREF
	FROM DEVISE LEFT JOIN TAUX ON TAUX.IDDEVISE = DEVISE.IDDEVISE
		AND TAUX.DATE = (SELECT MAX(T.DATE) FROM TAUX T WHERE T.IDDEVISE = DEVISE.IDDEVISE AND T.DATE <= @date) LEFT JOIN DEVISE DREF ON DREF.IDDEVISE = TAUX.IDDEVISEREF
	ORDER BY DEVISE.LIBELLE
END
GO

-- Rate of a currency for a day: updated when the day has one, else inserted.
CREATE PROCEDURE [dbo].[UPDATERATE] @iddevise int, @iddeviseref int, @date datetime, @taux decimal(18,6)
AS
BEGIN
	IF EXISTS (SELECT 1 FROM TAUX WHERE IDDEVISE = @iddevise AND DATE = @date)
		UPDATE TAUX SET TAUX = @taux, IDDEVISEREF = @iddeviseref WHERE IDDEVISE = @iddevise AND DATE = @date
	ELSE
		INSERT INTO TAUX (IDDEVISE, DATE, TAUX, IDDEVISEREF, SAISIE) VALUES (@iddevise, @date, @taux, @iddeviseref, 0)
END
GO

-- Stock export (ILS format), the columns FRM_Publication reads: TC (none kept), PN, an alternate PN, available quantity,
-- condition code (the condition's ILS/PartsBase code, else its label), description, store.
CREATE PROCEDURE [dbo].[GETEXTRACTILS]
AS
BEGIN
	SELECT CAST(NULL AS varchar(1000)) AS TC, REF.PN,
		(SELECT TOP 1 ALT.PN FROM INTERCHANGE INNER JOIN REF ALT ON ALT.IDREF = INTERCHANGE.IDREF2 WHERE INTERCHANGE.IDREF1 = REF.IDREF) AS ALTERNATE,
		SUM(LGNEDISPO.QTEDISPOUOMBASE) AS QTY, ISNULL(COND.ILS_PARTSBASE, COND.LIBELLE) AS CD, DESCRIPTION.LIBELLE AS DESCRIPTION, STORE.CODE AS STORE
	FROM LGNEDISPO INNER JOIN REF ON REF.IDREF = LGNEDISPO.IDREF LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION LEFT JOIN COND ON COND.IDCOND = LGNEDISPO.IDCOND
		LEFT JOIN TIERS STORE ON STORE.IDTIERS = LGNEDISPO.IDDEPOT
	GROUP BY REF.IDREF, REF.PN, DESCRIPTION.LIBELLE, COND.ILS_PARTSBASE, COND.LIBELLE, STORE.CODE
END
GO

-- Stock export (parts base format): PN, description, available quantity.
CREATE PROCEDURE [dbo].[GETEXTRACTPARTSBASE]
AS
BEGIN
	SELECT REF.PN, DESCRIPTION.LIBELLE AS DESCRIPTION, SUM(LGNEDISPO.QTEDISPOUOMBASE) AS QTY
	FROM LGNEDISPO INNER JOIN REF ON REF.IDREF = LGNEDISPO.IDREF LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION
	GROUP BY REF.PN, DESCRIPTION.LIBELLE
END
GO

-- Last packing list of the customer of a delivery (0 when there is none).
CREATE PROCEDURE [dbo].[GETLASTIDPACKINGLISTFROMIDEXP] @idexp int
AS
BEGIN
	SELECT ISNULL(MAX(e2.IDPACKINGLIST), 0) FROM EXP e INNER JOIN CMDCLIENT c ON c.IDCMDCLIENT = e.IDCMDCLIENT
		INNER JOIN CMDCLIENT c2 ON c2.IDCLIENT = c.IDCLIENT INNER JOIN EXP e2 ON e2.IDCMDCLIENT = c2.IDCMDCLIENT
	WHERE e.IDEXP = @idexp
END
GO

-- Receipt lines available for a requisition line: same PN and condition, the forced line first.
CREATE PROCEDURE [dbo].[GETLGNEDISPO] @idlgncmdclient int, @idref int, @idtiersorigine int, @idcond int, @iduom int, @idlgneforcee int
AS
BEGIN
	SELECT LGNEDISPO.IDLGNE, LGNEDISPO.IDLOCALISATION, LGNEDISPO.QTEDISPOUOMBASE
	FROM LGNEDISPO
	WHERE LGNEDISPO.IDREF = @idref AND (LGNEDISPO.IDLGNE = @idlgneforcee OR (@idcond = 0 OR LGNEDISPO.IDCOND = @idcond)) AND LGNEDISPO.QTEDISPOUOMBASE > 0
	ORDER BY CASE WHEN LGNEDISPO.IDLGNE = @idlgneforcee THEN 0 ELSE 1 END, LGNEDISPO.IDLGNE
END
GO

-- Requisitions linked to a requisition (made from its lines).
CREATE PROCEDURE [dbo].[GETLINKEDREQ] @idcmdclient int
AS
BEGIN
	SELECT DISTINCT l2.IDCMDCLIENT FROM LGNCMDCLIENT l INNER JOIN LGNCMDCLIENT l2 ON l2.IDLGNORIGINE = l.IDLGNCMDCLIENT
	WHERE l.IDCMDCLIENT = @idcmdclient AND l2.IDCMDCLIENT <> @idcmdclient
END
GO

-- PO status of a customer's requisition lines, with the PO made from each line (columns as FRM_POStatus reads them).
CREATE PROCEDURE [dbo].[GETPOSTATUS] @idclient int, @datedebut datetime, @datefin datetime, @pn varchar(1000), @sn varchar(1000),
	@inprogressonly int, @requisition varchar(1000), @po varchar(1000), @notfullyinvoiced int, @notfullypayed int
AS
BEGIN
	SELECT c.IDCMDCLIENT AS idcmdclient, c.REFCLIENT AS [PO #], c.NUMDOC AS [Requisition Numdoc], c.DATECMD AS [DATE rcvd],
		s.LIBELLE AS [PO Status], l.ITEM AS [Item #], REF.PN AS [Part Number], REF.IDREF AS idref, REF.TRIM AS trimpn,
		DESCRIPTION.LIBELLE AS Description, l.QTE AS [Qty Ordered], UOM.LIBELLE AS UOM, l.PRIXUNITV AS [Unit Price], DEVISE.LIBELLE AS Currency,
		l.QTE * l.PRIXUNITV AS [Extended Price], l.SN AS [Serial Number], CAST('' AS varchar(1000)) AS [Details of Qty Shipped],
		0 AS [Qty Delivered], 0 AS flagFullyInvoiced, 0 AS flagFullyPayed, CASE WHEN c.IDSTATUT < 16 THEN 1 ELSE 0 END AS flaginprogress,
		f.IDCMDFOUR AS idcmdfour, f.NUMDOC AS [PO Numdoc], CAST(NULL AS int) AS idfacture, CAST(NULL AS varchar(1000)) AS [Invoices #],
		CAST(NULL AS varchar(1000)) AS [DN #], l.DROPSHIPMENT AS [Drop Ship], CAST(NULL AS varchar(1000)) AS [Final Destination], REF.DANGEREUX AS HazMat,
		CAST(NULL AS varchar(1000)) AS [Supplier Code], CAST(NULL AS varchar(1000)) AS [Manufacturer Code], CAST(NULL AS datetime) AS Deadline,
		CAST(NULL AS varchar(1000)) AS Alternate, CAST(0 AS decimal(18,4)) AS [Bck Order], REF.UNITCANBESPLIT AS UnitCanBeSplit,
		c.IDCLIENT AS idtiers, t.CODE AS code, t.NOM AS nom
	FROM LGNCMDCLIENT l INNER JOIN CMDCLIENT c ON c.IDCMDCLIENT = l.IDCMDCLIENT LEFT JOIN REF ON REF.IDREF = l.IDREF
		LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION LEFT JOIN UOM ON UOM.IDUOM = l.IDUOMV
		LEFT JOIN DEVISE ON DEVISE.IDDEVISE = l.IDDEVISEV LEFT JOIN STATUT s ON s.IDSTATUT = c.IDSTATUT LEFT JOIN TIERS t ON t.IDTIERS = c.IDCLIENT
		LEFT JOIN LGNCMDFOUR lf ON lf.IDLGNCMDCLIENT = l.IDLGNCMDCLIENT LEFT JOIN CMDFOUR f ON f.IDCMDFOUR = lf.IDCMDFOUR
	WHERE c.IDCLIENT = @idclient AND (@datedebut IS NULL OR c.DATECMD >= @datedebut) AND (@datefin IS NULL OR c.DATECMD <= @datefin)
		AND (@pn IS NULL OR REF.TRIM LIKE @pn) AND (@sn IS NULL OR l.SN LIKE @sn) AND (@inprogressonly = 0 OR c.IDSTATUT < 16)
		AND (@requisition IS NULL OR c.NUMDOC = @requisition) AND (@po IS NULL OR c.REFCLIENT = @po)
	ORDER BY c.DATECMD, c.IDCMDCLIENT, l.RANG
END
GO

-- First PN holding a character outside the authorised list, with the character.
CREATE PROCEDURE [dbo].[GETUNAUTHORISEDCHAR] @authorised varchar(1000)
AS
BEGIN
	SELECT TOP 1 REF.PN, REF.IDREF FROM REF WHERE REF.PN LIKE '%[^' + @authorised + ']%'
END
GO

-- Other quotations holding the PNs of a quotation as options.
CREATE PROCEDURE [dbo].[TEST_PN_OPTION_SUR_DEVIS] @iddevisclient int
AS
BEGIN
	SELECT DISTINCT d.IDDEVISCLIENT, d.NUMDOC, REF.PN
	FROM LGNDEVISCLIENT l INNER JOIN LGNDEVISCLIENT l2 ON l2.IDREF = l.IDREF AND l2.IDDEVISCLIENT <> l.IDDEVISCLIENT
		INNER JOIN DEVISCLIENT d ON d.IDDEVISCLIENT = l2.IDDEVISCLIENT LEFT JOIN REF ON REF.IDREF = l.IDREF
	WHERE l.IDDEVISCLIENT = @iddevisclient AND d.IDSTATUT < 4
END
GO

-- Default values of a packing list (date and number of boxes) filled where they are missing.
CREATE PROCEDURE [dbo].[UPDATE_DEFAULT_PACKINGLIST] @idpackinglist int
AS
BEGIN
	UPDATE PACKINGLIST SET DATEPACKING = ISNULL(DATEPACKING, GETDATE()), NBBOITE = ISNULL(NBBOITE, 1) WHERE ID = @idpackinglist
END
GO

-- Eligibility dates of the reserved receipt lines of a requisition (the updater's own insert).
CREATE PROCEDURE [dbo].[UPDATE_ELIGIBILITE] @idcmdclient int
AS
BEGIN
	INSERT INTO ELIGIBILITE (IDLGNCMDCLIENT, IDLGNE, DATEELIGIBILITE)
	SELECT r.IDLGNCMDCLIENT, r.IDLGNE, GETDATE() FROM LGNCMDCLIENT l
		INNER JOIN RESESTOCK r ON r.IDLGNCMDCLIENT = l.IDLGNCMDCLIENT
		LEFT JOIN ELIGIBILITE e ON e.IDLGNCMDCLIENT = r.IDLGNCMDCLIENT AND e.IDLGNE = r.IDLGNE
	WHERE l.IDCMDCLIENT = @idcmdclient AND e.IDLGNE IS NULL AND NOT r.IDLGNE IS NULL
END
GO

-- Eligibility of one requisition line set by hand: eligible adds today's date, else it is removed.
CREATE PROCEDURE [dbo].[UPDATE_ELIGIBILITE_MANUAL] @idlgncmdclient int, @eligible int
AS
BEGIN
	IF @eligible = 1
		INSERT INTO ELIGIBILITE (IDLGNCMDCLIENT, IDLGNE, DATEELIGIBILITE)
		SELECT r.IDLGNCMDCLIENT, r.IDLGNE, GETDATE() FROM RESESTOCK r
			LEFT JOIN ELIGIBILITE e ON e.IDLGNCMDCLIENT = r.IDLGNCMDCLIENT AND e.IDLGNE = r.IDLGNE
		WHERE r.IDLGNCMDCLIENT = @idlgncmdclient AND e.IDLGNE IS NULL AND NOT r.IDLGNE IS NULL
	ELSE
		DELETE FROM ELIGIBILITE WHERE IDLGNCMDCLIENT = @idlgncmdclient
END
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.3 (the last script that creates or alters it).
CREATE proc [dbo].[ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES]
@DateDEBUT datetime, 
@DateFIN datetime, 
@Outlet int

-- LISTE DES MARCHANDISES facturées et pas encore reçues !
as
select 
min (site.code) as SITE,
min(depot.code) as DEPOT,
min(PN) as PN
,CONVERT(varchar,min(rece.daterece),3) as datereception
,min(rece.numdoc) as [RF#]
,min(lgnesel.qteuombase) as qterecue
--,min(lgnesel.qteuombase)-sum(isnull(lgnssel.qteuombase,0)) as qtestock
--,sum(isnull(lgnssel.qteuombase,0)) as qtesortie
--,sum(isnull(lgnfacture.qteuombase,0)) as qtefacturée
,sum(isnull(lgnfacture.qteuombase,0)) as qtefacturée
--,min(uombase.libelle) as UOMBASE
--,min(uom.libelle) as UOM
,min(lgnesel.prix) as [PRICE]
,min(lgnesel.prix)*sum(isnull(lgnfacture.qteuombase,0)) as [TOTAL]
,isnull(min(devise.libelle),'') as [DEVISE]
--,CAST(dbo.ConversionDevise(min(lgnesel.prix),min(lgnesel.iddevise),2,min(rece.daterece),0) as DECIMAL(10,3))  as [PRICE (€)]
--,CAST(dbo.ConversionDevise(min(lgnesel.prix),min(lgnesel.iddevise),2,min(rece.daterece),0)*min(lgnesel.qte)/min(LGNESEL.QTEUOMBASE) as DECIMAL(10,3))  as [PRICE_€_UOMBASE]
--,CAST((min(lgnesel.qteuombase)-sum(isnull(lgnfacture.qteuombase,0)))*dbo.ConversionDevise(min(lgnesel.prix),min(lgnesel.iddevise),2,min(rece.daterece),0)*min(lgnesel.qte)/min(LGNESEL.QTEUOMBASE) as DECIMAL(10,3))  as [TOTALPRICE_€_UOMBASE]
--,CAST((min(lgnesel.qteuombase)-sum(isnull(lgnfacture.qteuombase,0)))*dbo.ConversionDevise(min(lgnesel.prix),min(lgnesel.iddevise),2,min(rece.daterece),0) as DECIMAL(10,3))  as [TOTALPRICE (€)]
,isnull(min(cmdfour.numdoc),'') as PO#
,isnull(min(four.code),'') as FOURNISSEUR
,count(facture.idfacture) as [NbFacture(s)]
,case when min(facture.idfacture) is null then '' else CONVERT(varchar,min(facture.datedebutech),3) end as DATEDEBUTECH
,isnull(min(facture.numdoc),'') as FACTURESPM#
,isnull(min(facture.reftiers),'') as FACTURE#
from lgnesel
left join devise on devise.iddevise=lgnesel.iddevise
left join tiers as depot on depot.idtiers=lgnesel.iddepot
-------PAUL_09MAR09------------------------------------------------------------------------------
--left join relationtiers on relationtiers.idtiers2=lgnesel.iddepot and relationtiers.type='D'
--left join tiers as [site] on site.idtiers=relationtiers.idtiers1
left join depot d on d.idtiers=lgnesel.iddepot
left join tiers as [site] on site.idtiers=d.idtiers_siteprop
--------------------------------------------------------------------------------------------------
left join lgncmdfour on lgncmdfour.idlgncmdfour=lgnesel.idlgncmdfour and lgncmdfour.selection=1
left join cmdfour on cmdfour.idcmdfour=lgncmdfour.idcmdfour
left join rece on rece.idrece=lgnesel.idrece
left join ref on ref.idref=lgnesel.idref
left join uom as uombase on uombase.iduom=ref.iduombase
left join uom as uom on uom.iduom=ref.iduombase
left join lgnfacture on lgnfacture.idlgn=lgnesel.idlgne
left join facture on facture.idfacture=lgnfacture.idfacture
left join tiers as four on four.idtiers=cmdfour.idfour
where (rece.daterece>=@DateFIN) and (facture.idtypefacture=2 and datedebutech<@DateFIN) and site.idtiers=@Outlet and cmdfour.idcmdfour is not null
--and rece.idsite=3 ---- INCOMPREHENSIBLE ??? Il y a des RECE SIN qui font entrer des pièces dans le stock TLS !!! (INTERSITE à VERIFIER)
group by lgnesel.idlgne
having sum(isnull(lgnfacture.qteuombase,0))>0
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.3 (the last script that creates or alters it).
CREATE proc [dbo].[ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES]
@DateDEBUT datetime
,@DateFIN datetime
, @Outlet int

as

select distinct lgncmdfour.idlgncmdfour 
into #LIST_IDCMDFOUR
from lgnesel
left join rece on rece.idrece=lgnesel.idrece
left join lgncmdfour on lgncmdfour.idlgncmdfour=lgnesel.idlgncmdfour and lgncmdfour.selection=1
left join relationtiers on relationtiers.idtiers2=lgnesel.iddepot and relationtiers.type='D'
left join tiers as [site] on site.idtiers=relationtiers.idtiers1
where (rece.daterece>=@DateDEBUT and rece.daterece<@DateFIN) 
and site.idtiers=@Outlet 
and rece.idsite=@Outlet ---- INCOMPREHENSIBLE ??? Il y a des RECE SIN qui font entrer des pièces dans le stock TLS !!! (INTERSITE à VERIFIER)
and lgncmdfour.idlgncmdfour is not null

-- LISTE DES MARCHANDISES COMMANDEES, REçUES EN 2007 MAIS PAS FACTUREES EN 2007 
-- (donc soit pas facturées soit facturées en 2008)

select 
min (site.code) as SITE,
min(depot.code) as DEPOT,
min(PN) as PN
,min(lgncmdfour.qte) as QteCommandée
,sum(lgnesel.qteuombase) as qterecue
--,min(lgnesel.qteuombase)-sum(isnull(lgnssel.qteuombase,0)) as qtestock
--,sum(isnull(lgnssel.qteuombase,0)) as qtesortie
--,sum(isnull(lgnfacture.qteuombase,0)) as qtefacturée
,sum(lgnesel.qteuombase)-sum(isnull(lgnfacture.qteuombase,0)) as qtereçuenonfacturée
,sum(isnull(lgnfacture2007.qteuombase,0)) as qtefacturée2007
,sum(isnull(lgnfacture2008.qteuombase,0)) as qtefacturée2008
--,min(uombase.libelle) as UOMBASE
--,min(uom.libelle) as UOM
--,min(lgnesel.prix) as [PRICE]
,min(lgncmdfour.prixunit) as [PRICE]
-- LE total est ce qu'il reste à facturer ?
,min(lgncmdfour.prixunit) * (sum(lgnesel.qteuombase)-sum(isnull(lgnfacture.qteuombase,0))) as [TOTAL]
,isnull(min(devise.libelle),'') as [DEVISE]
--,CAST(dbo.ConversionDevise(min(lgnesel.prix),min(lgnesel.iddevise),2,min(rece.daterece),0) as DECIMAL(10,3))  as [PRICE (€)]
--,CAST(dbo.ConversionDevise(min(lgnesel.prix),min(lgnesel.iddevise),2,min(rece.daterece),0)*min(lgnesel.qte)/min(LGNESEL.QTEUOMBASE) as DECIMAL(10,3))  as [PRICE_€_UOMBASE]
--,CAST((min(lgnesel.qteuombase)-sum(isnull(lgnfacture.qteuombase,0)))*dbo.ConversionDevise(min(lgnesel.prix),min(lgnesel.iddevise),2,min(rece.daterece),0)*min(lgnesel.qte)/min(LGNESEL.QTEUOMBASE) as DECIMAL(10,3))  as [TOTALPRICE_€_UOMBASE]
--,CAST((min(lgnesel.qteuombase)-sum(isnull(lgnfacture.qteuombase,0)))*dbo.ConversionDevise(min(lgnesel.prix),min(lgnesel.iddevise),2,min(rece.daterece),0) as DECIMAL(10,3))  as [TOTALPRICE (€)]
,isnull(min(cmdfour.numdoc),'') as PO#
,CONVERT(varchar,max(cmdfour.datecmd),3) as [PO#'s DATE]
,isnull(min(four.code),'') as FOURNISSEUR
,count(rece.idrece) as [NbReception(s)]
,case when count(rece.idrece)=1 then min(rece.numdoc)else '***'end as [RF#]
,case when count(rece.idrece)=1 then CONVERT(varchar,min(rece.daterece),3)else '***'end as [RF#'s DATE]
,count(facture.idfacture) as [NbFacture(s)]
,isnull(CONVERT(varchar,max(facture.datedebutech),3),'') as LAST_INVOICE_DATE
,case when count(facture.idfacture)=1 then isnull(min(facture.numdoc),'')else '***' end as FACTURESPM#
,case when count(facture.idfacture)=1 then isnull(min(facture.reftiers),'')else '***' end as FACTURE#
from lgnesel
left join devise on devise.iddevise=lgnesel.iddevise
left join tiers as depot on depot.idtiers=lgnesel.iddepot
-------PAUL_09MAR09------------------------------------------------------------------------------
--left join relationtiers on relationtiers.idtiers2=lgnesel.iddepot and relationtiers.type='D'
--left join tiers as [site] on site.idtiers=relationtiers.idtiers1
left join depot dt on dt.idtiers=lgnesel.iddepot
left join tiers as [site] on site.idtiers=dt.idtiers_siteprop
--------------------------------------------------------------------------------------------------
left join lgncmdfour on lgncmdfour.idlgncmdfour=lgnesel.idlgncmdfour and lgncmdfour.selection=1
left join cmdfour on cmdfour.idcmdfour=lgncmdfour.idcmdfour
left join rece on rece.idrece=lgnesel.idrece
left join ref on ref.idref=lgnesel.idref
left join uom as uombase on uombase.iduom=ref.iduombase
left join uom as uom on uom.iduom=ref.iduombase
left join lgnfacture  on lgnfacture.idlgn=lgnesel.idlgne
left join facture on facture.idfacture=lgnfacture.idfacture
left join lgnfacture as lgnfacture2008 on lgnfacture2008.idlgnfacture=lgnfacture.idlgnfacture and facture.datedebutech>=@DateFIN
left join lgnfacture as lgnfacture2007 on lgnfacture2007.idlgnfacture=lgnfacture.idlgnfacture and facture.datedebutech<@DateFIN
left join tiers as four on four.idtiers=cmdfour.idfour
left join discrepancy d on d.iddiscrepancy=lgnesel.iddiscrepancy
where lgncmdfour.idlgncmdfour in (select * from #LIST_IDCMDFOUR)
and isnull(facture.idtypefacture,2)=2
-- etheir line is without discrepancy either the discrepancy is closed and parts are back to stock either the discrepancy is still open
and (isnull(lgnesel.iddiscrepancy,0) =0 or isnull(discrepancy,0)=0 or d.idoperateurcorrection=0)
group by lgncmdfour.idlgncmdfour
having sum(lgnesel.qteuombase)-sum(isnull(lgnfacture.qteuombase,0))>0 
and min(lgncmdfour.qte)>sum(isnull(lgnfacture.qteuombase,0))
or max(facture.datedebutech)>=@DateFIN
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.0 (the last script that creates or alters it).
-- version  2.1.69.0
--if ((select valeur from const where nom = 'spm_distribution') = 1 ALPHA ou 2 BETA)
--	begin
--		insert into exclusivite_client select c.idtiers, s.idtiers from infosclient c
--		cross join infossite s
--	end
--go

--PAUL_23APR09 : correction du calcul des PO
--PAUL_02JUN09 : correction du calcul des DN
CREATE   PROC [dbo].[CALCULSTATISTIQUES]
@annee	INT
,@site INT
,@flagIntersite BIT
,@flagFreeDNandRF BIT
as 
BEGIN
--QUOTATIONS
select month(datedevis) as MOIS
,isnull(count(distinct devisclient.iddevisclient),0) as NBQTN
,isnull(count(distinct  idlgndevisclient),0) as NBLGNQTN
into #QTN
from devisclient 
inner join lgndevisclient on lgndevisclient.iddevisclient=devisclient.iddevisclient and lgndevisclient.selection<>0
where year(datedevis)=@annee and (@site=0 or idsite=@site)
group by month(datedevis)
order by MOIS

--REQUISITIONS
select month(datecmd) as MOIS
,isnull(count(distinct cmdclient.idcmdclient),0) as NBREQ
,isnull(count(distinct idlgncmdclient),0) as NBLGNREQ
into #REQ
from cmdclient
inner join lgncmdclient on lgncmdclient.idcmdclient=cmdclient.idcmdclient and lgncmdclient.selection<>0
where year(datecmd)=@annee and (@site=0 or idsite=@site) and (@flagIntersite=1 or isnull(lgncmdclient.idlgnorigine,0)=0)
group by month(datecmd)
order by MOIS

--PO
--select month(datecmd) as MOIS
--,isnull(count(distinct cmdfour.idcmdfour),0) as NBPO
--,isnull(count(distinct idlgncmdfour),0) as NBLGNPO
--into #PO
--from cmdfour
--left join lgncmdfour on lgncmdfour.idcmdfour=cmdfour.idcmdfour and lgncmdfour.selection<>0
--left join lgncmdclient on lgncmdclient.idlgnorigine=lgncmdfour.idlgncmdclient  and @flagIntersite=0
--where year(datecmd)=@annee and (@site=0 or idsite=@site) and (@flagIntersite=1 or (lgncmdfour.idlgncmdclient<>0 and lgncmdclient.idlgncmdclient is null))
--group by month(datecmd)
--order by MOIS
--PAUL_23APR09

select month(datecmd) as MOIS
,isnull(count(distinct cmdfour.idcmdfour),0) as NBPO
,isnull(count(distinct idlgncmdfour),0) as NBLGNPO
into #PO
from cmdfour
left join lgncmdfour on lgncmdfour.idcmdfour=cmdfour.idcmdfour and lgncmdfour.selection<>0
where year(datecmd)=@annee and (@site=0 or idsite=@site) and (@flagIntersite=1 or isnull(lgncmdfour.idlgncmdclient,0)<>0)
group by month(datecmd)
order by MOIS

--RF
select month(daterece) as MOIS
,isnull(count(distinct rece.idrece),0) as NBRF
,isnull(count(distinct lgne.idlgne),0) as NBLGNE
,isnull(count(distinct lgne.iddiscrepancy),0)-1 as NBLGNEDIS
into #RF
from rece
inner join lgne on lgne.idrece=rece.idrece and lgne.selection<>0
left join lgncmdfour on lgncmdfour.idlgncmdfour=lgne.idlgncmdfour and @flagIntersite=0 and rece.idcmdfour<>0
left join lgncmdclient on lgncmdclient.idlgnorigine=lgncmdfour.idlgncmdclient and @flagIntersite=0 and rece.idcmdfour<>0
where year(daterece)=@annee and (@site=0 or idsite=@site) and (@flagIntersite=1 or rece.idcmdfour=0 or (isnull(lgncmdfour.idlgncmdclient,0)<>0 and lgncmdclient.idlgncmdclient is null))and (@flagFreeDNandRF=1 or rece.idcmdfour<>0)
group by month(daterece)
order by MOIS

--NBLGNEDISOPEN
select idmois as MOIS
,isnull(count(distinct lgne.idlgne),0) as NBLGNEDISOPEN
into #NBDISOPEN
from mois
inner join rece on (year(daterece)<@annee) or (year(daterece)=@annee and month(daterece)<=idmois)
inner join lgne on lgne.idrece=rece.idrece and lgne.selection<>0 and lgne.iddiscrepancy<>0 
left join discrepancy on discrepancy.iddiscrepancy=lgne.iddiscrepancy
left join lgncmdfour on lgncmdfour.idlgncmdfour=lgne.idlgncmdfour and @flagIntersite=0 and rece.idcmdfour<>0
left join lgncmdclient on lgncmdclient.idlgnorigine=lgncmdfour.idlgncmdclient and @flagIntersite=0 and rece.idcmdfour<>0
where (@site=0 or idsite=@site) and (@flagIntersite=1 or rece.idcmdfour=0 or (isnull(lgncmdfour.idlgncmdclient,0)<>0 and lgncmdclient.idlgncmdclient is null))and (@flagFreeDNandRF=1 or rece.idcmdfour<>0)
and (idoperateurcorrection=0 or (year(datecorrection)=@annee and month(datecorrection)>idmois) or year(datecorrection)>@annee)
group by idmois
order by idmois

--DN
select month(dateexp) as MOIS
,isnull(count(distinct exp.idexp),0) as NBDN
,isnull(count(distinct lgns.idlgns),0) as NBLGNS
into #DN
from exp
inner join lgnexpclient on lgnexpclient.idexp=exp.idexp
inner join lgns on lgns.idlgns=lgnexpclient.idlgns and lgns.selection<>0
left join lgncmdclient on lgncmdclient.idlgncmdclient=lgnexpclient.idlgncmdclient and @flagIntersite=0 and exp.idcmdclient<>0
where year(dateexp)=@annee and (@site=0 or idsite=@site)
	and (@flagIntersite=1 or exp.idcmdclient=0 or isnull(lgncmdclient.idlgnorigine,0)=0)
	and (@flagFreeDNandRF=1 or exp.idcmdclient<>0)
group by month(dateexp)
order by MOIS

select idmois as MOIS
,isnull(#QTN.NBQTN,0) as NBQTN
,isnull(#QTN.NBLGNQTN,0)as NBLGNQTN
,isnull(#REQ.NBREQ,0)as NBREQ
,isnull(#REQ.NBLGNREQ,0)as NBLGNREQ
,isnull(#PO.NBPO,0)as NBPO 
,isnull(#PO.NBLGNPO,0)as NBLGNPO
,isnull(#RF.NBRF,0)as NBRF
,isnull(#RF.NBLGNE,0)as NBLGNE
,isnull(#RF.NBLGNEDIS,0)as NBLGNEDIS
,CAST(0 as decimal) as PCTDIS
,isnull(#NBDISOPEN.NBLGNEDISOPEN,0)as NBLGNEDISOPEN
,isnull(#DN.NBDN,0)as NBDN
,isnull(#DN.NBLGNS,0)as NBLGNS
-- the 12 months, the separator, total and average rows (13 to 15) that FRM_Statistics fills
from (select idmois from mois union all select 13 union all select 14 union all select 15) mois
left join #QTN on #QTN.MOIS=idmois
left join #REQ on #REQ.MOIS=idmois
left join #PO on #PO.MOIS=idmois
left join #RF on #RF.MOIS=idmois
left join #NBDISOPEN on #NBDISOPEN.MOIS=idmois
left join #DN on #DN.MOIS=idmois
order by MOIS

END
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.3.1 (the last script that creates or alters it).
CREATE  PROC [dbo].[CALCUL_BAROMETRE_STORE]
@idsite	INT
as 
BEGIN

/*
exec [CALCUL_BAROMETRE_STORE] 3
select top 10 * from reminder
*/

-- RECEPTION
select isnull(COUNT(*),0) as NBITEMINRECEIVE
,isnull(sum(case when c.idcriticite=4 then 1 else 0 end),0) as NBITEMINRECEIVE_AOG
from vreminder r
left join CMDFOUR c on c.IDCMDFOUR=r.idcmdfour
where r.idsite=@idsite and (r.DATEPHYSICALLY is not null or r.partiallyreceived=1 or r.physicallyreceived=1) and nbday<10000 and po_closed=0


-- PREPARATION
select NBITEMBOOKED-NBITEMELIGIBLE as NBITEMBOOKED,NBITEMELIGIBLE,NBALERT,NBAOG from
(select isnull(SUM(nbitembooked), 0)NBITEMBOOKED
,isnull(sum(NBITEMELIGIBLE),0) as NBITEMELIGIBLE 
,isnull(sum(case when req_expected_shipping_date<=GETDATE() then 1 else 0 end),0) as NBALERT
,isnull(sum(case when IDCRITICITE=4 then 1 else 0 end),0) as NBAOG
from VORDERPREPARATION
where IDSITE=@idsite)as CALCUL1

-- EXPEDITION
select isnull(sum(case when datereadytoship is null then 0 else 1 end),0) as NB_TO_PACK
,isnull(sum(case when idcriticite=4 then case when datereadytoship is null then 0 else 1 end else 0 end),0) as NB_TO_PACK_AOG
,isnull(sum(case when datereadytoship is null then 1 else 0 end),0)as NB_DN_TO_EXPEDIATE
,isnull(sum(case when idcriticite=4 then case when datereadytoship is null then 1 else 0 end else 0 end),0)as NB_DN_TO_EXPEDIATE_AOG
from  VEXP_SHIPDATE
where SHIPDATE is null and IDSITE=@idsite
END
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.6.2 (the last script that creates or alters it).
CREATE   PROC [dbo].[GETOUTLETINVENTORY]
@idoutlet int
,@flagonlyaccount bit
,@dateinventaire smalldatetime
AS
/*
exec GETOUTLETINVENTORY 3,1,null
*/
select *,QTY*(PRICE+MISC_COSTS)as [TOTAL] from 
(SELECT LGNESEL.IDREF
,tiers.code as STORE
,localisation.libelle as BIN
,pn as PN
,description.libelle as DESCRIPTION
,cond.libelle as CONDITION
,CAST(isnull(LGNESEL.QTEUOMBASE,0) - SUM(ISNULL(LGNSSEL.QTEUOMBASE, 0)) as decimal(18,2)) AS QTY
,rece.daterece as [DATE]
,CAST(dbo.ConversionDevise(lgnesel.prix,lgnesel.iddevise,2,rece.daterece,0)*lgnesel.qte/LGNESEL.QTEUOMBASE as DECIMAL(10,3))  as [PRICE]
--,CAST((isnull(LGNESEL.QTEUOMBASE,0) - SUM(ISNULL(LGNSSEL.QTEUOMBASE, 0)))*(dbo.ConversionDevise(lgnesel.prix,lgnesel.iddevise,2,rece.daterece,0)*lgnesel.qte/LGNESEL.QTEUOMBASE) as DECIMAL(10,3)) as [TOTAL]
,cast((select sum(QTEUOMBASE) from RESESTOCK where IDLGNE=LGNESEL.idlgne)as decimal(18,2)) as QTEBOOKED
--Nouveau champs depuis v2.2.6.2
,UOM.LIBELLE as UOM
,LGNESEL.SN,LGNESEL.BN,LGNESEL.INTERNALNUMBER
,LGNESEL.DATEFAB,LGNESEL.DATESORTIE,LGNESEL.DATEPEREMPTION
,RECE.NUMDOC as RF
,cast(dbo.CalculFrais_lgne(LGNESEL.IDLGNE,2,RECE.DATERECE)/LGNESEL.QTEUOMBASE as DECIMAL(10,3)) as MISC_COSTS
,isnull(DANGEREUX,0) as DANGEREUX
FROM LGNESEL 
LEFT JOIN ES ON LGNESEL.IDLGNE = ES.IDLGNE 
--LEFT JOIN LGNSSEL ON ES.IDLGNS = LGNSSEL.IDLGNS
LEFT JOIN lgnexpclient  ON lgnexpclient.IDLGNS = ES.IDLGNS
LEFT JOIN exp  ON exp.idexp=lgnexpclient.idexp
LEFT JOIN LGNSSEL ON LGNSSEL.IDLGNS=ES.IDLGNS and (@dateinventaire is null or EXP.dateEXP<=@dateinventaire)
left join ref on ref.idref=lgnesel.idref
LEFT join UOM on UOM.IDUOM=REF.IDUOMBASE
left join description on description.iddescription=ref.iddescription
left join cond on cond.idcond=lgnesel.idcond
left join rece on rece.idrece=lgnesel.idrece
left join devise on devise.iddevise=lgnesel.iddevise
left join stock on stock.iddepot=lgnesel.IDDEPOT and stock.idref=lgnesel.idref
left join localisation on localisation.idlocalisation=stock.idlocalisation
left join tiers on tiers.idtiers=lgnesel.IDDEPOT
left join depot on depot.idtiers=lgnesel.IDDEPOT
where depot.idtiers_siteprop=@idoutlet --JEAN_09MAR09 : LGNESEL.IDDEPOT in (select idtiers2 from relationtiers where type='D' and idtiers1=@idoutlet)
	and (@flagonlyaccount=0 or depot.comptabilite=1)
	and (@dateinventaire is null or RECE.daterece<=@dateinventaire)
	and LGNESEL.DISCREPANCY=0
GROUP BY LGNESEL.QTEUOMBASE, LGNESEL.IDLGNE, LGNESEL.IDDEPOT, LGNESEL.IDREF, LGNESEL.IDCOND,rece.daterece,pn,description.libelle,cond.libelle,pn,description.libelle,lgnesel.prix,lgnesel.qte,devise.libelle,localisation.libelle,lgnesel.iddevise,tiers.code
,UOM.LIBELLE,LGNESEL.SN,LGNESEL.BN,LGNESEL.INTERNALNUMBER,LGNESEL.DATEFAB,LGNESEL.DATESORTIE,LGNESEL.DATEPEREMPTION,RECE.NUMDOC,DANGEREUX
having isnull(LGNESEL.QTEUOMBASE,0) - SUM(ISNULL(LGNSSEL.QTEUOMBASE, 0)) >0
) as CALCUL1
order by pn,[date]
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.6.2 (the last script that creates or alters it).
CREATE  PROC [dbo].[GETSTOREINVENTORY]
@idstore int
,@dateinventaire datetime
AS
/*
exec [GETSTOREINVENTORY] 6,null
*/
select *,QTY*(PRICE+MISC_COSTS)as [TOTAL] from 
(SELECT LGNESEL.IDREF
,tiers.code as STORE
,localisation.libelle as BIN
,pn as PN
,description.libelle as DESCRIPTION
,cond.libelle as CONDITION
--,isnull(LGNESEL.QTEUOMBASE,0) - SUM(ISNULL(LGNSSEL.QTEUOMBASE, 0)) AS QTESTOCKTOT
--,isnull(discrepancy.entreestock,0) as NC
,CAST(isnull(LGNESEL.QTEUOMBASE,0) - SUM(ISNULL(LGNSSEL.QTEUOMBASE, 0)) as decimal(18,2)) AS QTY
,rece.daterece as [DATE]
--,cast(lgnesel.prix as decimal(10,3)) as PRIX
--,devise.libelle as DEVISE
,CAST(dbo.ConversionDevise(lgnesel.prix,lgnesel.iddevise,2,rece.daterece,0)*lgnesel.qte/LGNESEL.QTEUOMBASE as DECIMAL(10,3))  as [PRICE]
--,CAST((isnull(LGNESEL.QTEUOMBASE,0) - SUM(ISNULL(LGNSSEL.QTEUOMBASE, 0)) )*(dbo.ConversionDevise(lgnesel.prix,lgnesel.iddevise,2,rece.daterece,0)*lgnesel.qte/LGNESEL.QTEUOMBASE) as DECIMAL(10,3)) as [TOTAL]
,CAST((select sum(QTEUOMBASE) from RESESTOCK where IDLGNE=LGNESEL.idlgne)as decimal(18,2)) as QTEBOOKED
--Nouveau champs depuis v2.2.6.2
,UOM.LIBELLE as UOM
,LGNESEL.SN,LGNESEL.BN,LGNESEL.INTERNALNUMBER
,LGNESEL.DATEFAB,LGNESEL.DATESORTIE,LGNESEL.DATEPEREMPTION
,RECE.NUMDOC as RF
,cast(dbo.CalculFrais_lgne(LGNESEL.IDLGNE,2,RECE.DATERECE)/LGNESEL.QTEUOMBASE as DECIMAL(10,3)) as MISC_COSTS
,isnull(DANGEREUX,0) as DANGEREUX
FROM LGNESEL 
LEFT JOIN ES ON LGNESEL.IDLGNE = ES.IDLGNE 
LEFT JOIN lgnexpclient  ON lgnexpclient.IDLGNS = ES.IDLGNS
LEFT JOIN exp  ON exp.idexp=lgnexpclient.idexp
LEFT JOIN LGNSSEL ON LGNSSEL.IDLGNS=ES.IDLGNS and ((@dateinventaire is null) or EXP.dateEXP<=@dateinventaire)
left join ref on ref.idref=lgnesel.idref
LEFT join UOM on UOM.IDUOM=REF.IDUOMBASE
left join description on description.iddescription=ref.iddescription
left join cond on cond.idcond=lgnesel.idcond
left join rece on rece.idrece=lgnesel.idrece
left join devise on devise.iddevise=lgnesel.iddevise
--left join discrepancy on discrepancy.iddiscrepancy=lgnesel.iddiscrepancy
left join stock on stock.iddepot=lgnesel.IDDEPOT and stock.idref=lgnesel.idref
left join localisation on localisation.idlocalisation=stock.idlocalisation
left join tiers on tiers.idtiers=lgnesel.IDDEPOT
where LGNESEL.IDDEPOT = @idstore and LGNESEL.DISCREPANCY=0
	and ((@dateinventaire is null) or RECE.daterece<=@dateinventaire)
GROUP BY LGNESEL.QTEUOMBASE, LGNESEL.IDLGNE, LGNESEL.IDDEPOT, LGNESEL.IDREF, LGNESEL.IDCOND,rece.daterece,pn,description.libelle,cond.libelle,pn,description.libelle,lgnesel.prix,lgnesel.qte,devise.libelle,lgnesel.iddiscrepancy,localisation.libelle,lgnesel.iddevise,tiers.code
,UOM.LIBELLE,LGNESEL.SN,LGNESEL.BN,LGNESEL.INTERNALNUMBER,LGNESEL.DATEFAB,LGNESEL.DATESORTIE,LGNESEL.DATEPEREMPTION,RECE.NUMDOC,DANGEREUX
having isnull(LGNESEL.QTEUOMBASE,0) - SUM(ISNULL(LGNSSEL.QTEUOMBASE, 0)) >0
) as CALCUL1
order by pn,[date]
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE proc [dbo].[STAT_delay_per_supliers]
--JDOE_09OnV09 : idcriticite
--JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
@datedebut datetime
,@datefin datetime
,@idsite int
,@idcriticite int --facultatif
as
/*
exec STAT_delay_per_supliers '01-01-2009','12-31-2009',3,0
*/

select idfour,vendor_code,vendor_name,count(distinct idcmdfour) AS NB_CMD_PO,count(*)as NB_LINES 
,sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED 
,sum(case when isnull(nbdays_of_delay,0)>0 and isnull(delay_justified,0)=0 then 1 else 0 end) as NB_LINES_DELAYED_NOT_JUSTIFIED
,cast(100.0*sum(case when isnull(nbdays_of_delay,0)>0 and isnull(delay_justified,0)=0 then 1 else 0 end)/count(*) as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED
from STAT_SUPLIERS_DELAY 
where date_PO>=@datedebut and date_PO<=@datefin and idsite=@idsite
and (@idcriticite=0 or idcriticite=@idcriticite)--JDOE_09NOV09
and EXCLUDE_PROCESSINGTIME_STAT=0--JDOE_10NOV09
group by idfour,vendor_code,vendor_name
order by NB_CMD_PO desc
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE proc [dbo].[STAT_DELAY_SYNOPTIC_PER_CUSTOMER]
-- JDOE_09NOV09 : idcriticite et typeorigine
-- JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
@datedebut datetime
,@datefin datetime
,@idsite int
,@idcriticite int --facultatif
,@typeorigine int --facultatif
as
/*
exec STAT_DELAY_SYNOPTIC_PER_CUSTOMER '01-01-2009','06-30-2009',3,0,0
*/
select *
,cast(100.0*NB_LINES_DELAYED/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED
,cast(100.0*NB_LINES_DELAYED_A/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_A
,cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_A/NB_LINES_DELAYED else 0 end  as decimal(10,1))as DELAY_REASON_DUE_OF_A
,cast(100.0*NB_LINES_DELAYED_B/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_B
,cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_B/NB_LINES_DELAYED else 0 end as decimal(10,1)) as DELAY_REASON_DUE_OF_B
,cast(100.0*NB_LINES_DELAYED_C/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_C
,cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_C/NB_LINES_DELAYED else 0 end as decimal(10,1)) as DELAY_REASON_DUE_OF_C
,cast(100.0*NB_LINES_DELAYED_BECAUSE_D/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_D
,cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_BECAUSE_D/NB_LINES_DELAYED else 0 end as decimal(10,1)) as DELAY_REASON_DUE_OF_D
,cast(100.0*NB_LINES_DELAYED_E/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_E
,cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_E/NB_LINES_DELAYED else 0 end as decimal(10,1))as DELAY_REASON_DUE_OF_E
from (
select idclient,CUSTOMER_CODE,CUSTOMER_NAME
,count(distinct idcmdclient) AS NB_CMD_REQ
,count(*)as NB_LINES 
,sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED
,sum(case when isnull(DELAY_IN_ORDER_FORCAST,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_A
,sum(case when isnull(DELAY_IN_ORDER_TAKING,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_B
,sum(case when isnull(DELAY_IN_PURCHASE_PROCESS,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_C
,sum(case when isnull(DELAY_IN_SUPPLIER,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_BECAUSE_D
,sum(case when isnull(DELAY_IN_DISPATCHING_PROCESS,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_E
from STAT_DELAY_SYNOPTIC
where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite 
and (@idcriticite=0 or idcriticite=@idcriticite) and (@typeorigine=0 or typeorigine=@typeorigine)--JDOE_09NOV09
and EXCLUDE_PROCESSINGTIME_STAT=0--JDOE_10NOV09
group by idclient,customer_code,customer_name
)as CALCUL1
order by NB_CMD_REQ desc
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE proc [dbo].[STAT_DISPATCHING_DELAY_PER_CUSTOMER]
-- DEVX_09NOV09 : idcriticite et typeorigine
-- DEVX_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
-- DEVX_06MAY10 : Calul sur nbdays_of_delay_not_justified à la place de nbdays_of_delay
@datedebut datetime
,@datefin datetime
,@idsite int
,@idcriticite int --facultatif
,@typeorigine int --facultatif
as
/*
exec STAT_DISPATCHING_DELAY_PER_CUSTOMER '01-01-2009','12-31-2009',3,0,0
*/

select idclient,CUSTOMER_CODE,CUSTOMER_NAME
,count(distinct idcmdclient) AS NB_CMD_REQ
,count(distinct idlgncmdclient) AS NB_LINES_REQ
,count(*)as NB_LINES_DN
,sum(case when isnull(nbdays_of_delay_not_justified,0)>0 then 1 else 0 end) as NB_LINES_DELAYED 
,cast(100.0*sum(case when isnull(nbdays_of_delay_not_justified,0)>0 then 1 else 0 end)/count(*) as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED
from STAT_DISPATCHING_DELAY
where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite 
and (@idcriticite=0 or idcriticite=@idcriticite) and (@typeorigine=0 or typeorigine=@typeorigine)--DEVX_09NOV09
and EXCLUDE_PROCESSINGTIME_STAT=0--DEVX_10NOV09
group by idclient,customer_code,customer_name
order by NB_CMD_REQ desc
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.3 (the last script that creates or alters it).
-- version  2.1.69.3

CREATE proc [dbo].[STAT_INTEROUTLETANALYSIS]
--calcul des inter site rafait par Paul Martin le 8 Juillet 2009
--exemple d'utilisation
--exec [STAT_INTEROUTLETANALYSIS] 2008,3
@annee INT
, @site INT
as
begin
select code 
--NBCMDINTERSITE
,(select count(idcmdclient) as NBCMD from(select distinct vcmdclient.idcmdclient 
from vcmdclient
left join lgncmdclient on lgncmdclient.idcmdclient=vcmdclient.idcmdclient
left join lgncmdclient as OrigineLine on OrigineLine.idlgncmdclient=lgncmdclient.idlgnorigine
left join cmdclient as originecmd on originecmd.idcmdclient=OrigineLine.idcmdclient
where year(vcmdclient.datecmd)=@annee and (vcmdclient.idsite=@site)
and vcmdclient.flagintersite=1 
and lgncmdclient.selection<>0
and originecmd.idsite = t.idtiers
)as calcul)as NBREQ
-- NBDN
,(select count(idexp) as NBDN from(select distinct idexp from exp
left join vcmdclient on vcmdclient.idcmdclient=exp.idcmdclient
left join lgncmdclient on lgncmdclient.idcmdclient=vcmdclient.idcmdclient
left join lgncmdclient as OrigineLine on OrigineLine.idlgncmdclient=lgncmdclient.idlgnorigine
left join cmdclient as originecmd on originecmd.idcmdclient=OrigineLine.idcmdclient
where year(exp.dateexp)=@annee and (exp.idsite=@site) and not(exp.idcmdclient is null)
and vcmdclient.flagintersite=1 
and lgncmdclient.selection<>0
and originecmd.idsite = t.idtiers
)as calcul)as NBDN
from infossite 
left join tiers t on t.idtiers=infossite.idtiers
where t.idtiers<>@site
order by code
end 
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE proc [dbo].[STAT_PURCHASE_DELAY_PER_CUSTOMER]
--JDOE_09OnV09 : idcriticite
--JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
@datedebut datetime
,@datefin datetime
,@idsite int
,@idcriticite int --facultatif
as
/*
exec STAT_PURCHASE_DELAY_PER_CUSTOMER '01-01-2009','12-31-2009',3,0
*/

select idclient,CUSTOMER_CODE,CUSTOMER_NAME
,count(distinct idcmdclient) AS NB_CMD_REQ
,count(*)as NB_LINES 
,sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED 
,cast(100.0*sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end)/count(*) as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED
from STAT_PURCHASE_DELAY
where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite
and (@idcriticite=0 or idcriticite=@idcriticite)--JDOE_09NOV09
and EXCLUDE_PROCESSINGTIME_STAT=0--JDOE_10NOV09
group by idclient,customer_code,customer_name
order by NB_CMD_REQ desc
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.2 (the last script that creates or alters it).
---------------------------------------------
--       TAUX DE TRANSFORMATION DES ITEMS (QTN->REQ) PAR CLIENT
---------------------------------------------
CREATE proc [dbo].[STAT_QTNTOREQ_ITEMRATE_PARCUSTOMER]
@annee INT
, @site INT
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select MOIS,OPERATEUR
,100*sum(case when idlgncmdclient is null then 0 else 1 end)/count(idlgndevisclient) as NB
from (
select month(datedevis) as MOIS
,codename as operateur
,ld.idlgndevisclient,lc.idlgncmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join vtiers on vtiers.idtiers=d.idclient
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
where ld.selection=1 and year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
)as CALCUL1
group by MOIS,OPERATEUR

print 'Calcul du pourcentage total'--MOIS=13
INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select 13,OPERATEUR
,100*sum(case when idlgncmdclient is null then 0 else 1 end)/count(idlgndevisclient) as NB
from (
select codename as operateur
,ld.idlgndevisclient,lc.idlgncmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join vtiers on vtiers.idtiers=d.idclient
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
where ld.selection=1 and year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
)as CALCUL1
group by OPERATEUR

end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
---------------------------------------------
--       TAUX DE TRANSFORMATION DES ITEMS (QTN->REQ) PAR OPERATEUR (QTN)
---------------------------------------------
CREATE proc [dbo].[STAT_QTNTOREQ_ITEMRATE_PAROPERATEUR]
-- JDOE_09NOV09-- nouveau parametre: @Operateur
@annee INT
, @site INT
,@Operateur int --0:Quote created by 1:Quote approved by
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select MOIS,OPERATEUR
,100*sum(case when idlgncmdclient is null then 0 else 1 end)/count(idlgndevisclient) as NB
from (
select month(datedevis) as MOIS
,case when @Operateur=0 then d.operateur else isnull(u.libelle,'') end as OPERATEUR--,d.operateur-- JDOE_09NOV09
,ld.idlgndevisclient,lc.idlgncmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join VUSER_LIST u on u.id=d.idopstatut-- JDOE_09NOV09
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
where ld.selection=1 and year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
)as CALCUL1
group by MOIS,OPERATEUR

print 'Calcul du pourcentage total'--MOIS=13
INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select 13,OPERATEUR
,100*sum(case when idlgncmdclient is null then 0 else 1 end)/count(idlgndevisclient) as NB
from (
select case when @Operateur=0 then d.operateur else isnull(u.libelle,'') end as OPERATEUR--,d.operateur-- JDOE_09NOV09
,ld.idlgndevisclient,lc.idlgncmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join VUSER_LIST u on u.id=d.idopstatut-- JDOE_09NOV09
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
where ld.selection=1 and year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
)as CALCUL1
group by OPERATEUR
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.3 (the last script that creates or alters it).
---------------------------------------------
--       TAUX DE TRANSFORMATION(QTN->REQ) PAR CLIENT
---------------------------------------------
CREATE proc [dbo].[STAT_QTNTOREQ_RATE_PARCUSTOMER]
@annee INT
, @site INT
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select MOIS,OPERATEUR
,100*count(distinct case when idcmdclient is null then null else iddevisclient end)/count(distinct iddevisclient) as NB
from (
select month(datedevis) as MOIS
,codename as OPERATEUR
,d.iddevisclient,c.idcmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
left join cmdclient c on c.idcmdclient=lc.idcmdclient
left join vtiers on vtiers.idtiers=d.idclient
where /*ld.selection=1 and */year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
group by month(datedevis),codename,d.iddevisclient,c.idcmdclient
)as CALCUL1
group by MOIS,OPERATEUR

print 'Calcul du pourcentage total'--MOIS=13
INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select 13,OPERATEUR
,100*count(distinct case when idcmdclient is null then null else iddevisclient end)/count(distinct iddevisclient) as NB
from (
select codename as operateur
,d.iddevisclient,c.idcmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
left join cmdclient c on c.idcmdclient=lc.idcmdclient
left join vtiers on vtiers.idtiers=d.idclient
where /*ld.selection=1 and*/ year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
group by codename,d.iddevisclient,c.idcmdclient
)as CALCUL1
group by OPERATEUR

end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
---------------------------------------------
--       TAUX DE TRANSFORMATION(QTN->REQ) PAR OPERATEUR (QTN)
---------------------------------------------
CREATE proc [dbo].[STAT_QTNTOREQ_RATE_PAROPERATEUR]
-- JDOE_09NOV09-- nouveau parametre: @Operateur
@annee INT
, @site INT
,@Operateur int --0:Quote created by 1:Quote approved by
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select MOIS,OPERATEUR
,100*count(distinct case when idcmdclient is null then null else iddevisclient end)/count(distinct iddevisclient) as NB
from (
select month(datedevis) as MOIS
,case when @Operateur=0 then d.operateur else isnull(u.libelle,'') end as OPERATEUR--,d.operateur-- JDOE_09NOV09
,d.iddevisclient,c.idcmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join VUSER_LIST u on u.id=d.idopstatut-- JDOE_09NOV09
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
left join cmdclient c on c.idcmdclient=lc.idcmdclient
where /*ld.selection=1 and */year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
group by month(datedevis),case when @Operateur=0 then d.operateur else isnull(u.libelle,'') end,d.iddevisclient,c.idcmdclient
)as CALCUL1
group by MOIS,OPERATEUR

print 'Calcul du pourcentage total'--MOIS=13
INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select 13,OPERATEUR
,100*count(distinct case when idcmdclient is null then null else iddevisclient end)/count(distinct iddevisclient) as NB
from (
select case when @Operateur=0 then d.operateur else isnull(u.libelle,'') end as OPERATEUR--,d.operateur-- JDOE_09NOV09
,d.iddevisclient,c.idcmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join VUSER_LIST u on u.id=d.idopstatut-- JDOE_09NOV09
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
left join cmdclient c on c.idcmdclient=lc.idcmdclient
where /*ld.selection=1 and*/ year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
group by case when @Operateur=0 then d.operateur else isnull(u.libelle,'') end,d.iddevisclient,c.idcmdclient
)as CALCUL1
group by OPERATEUR
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.2 (the last script that creates or alters it).
---------------------------------------------
--       NB ITEM QUOTE PAR CUSTOMER
---------------------------------------------
CREATE proc [dbo].[STAT_QTN_ITEMSPARCUSTOMER]
@annee INT
, @site INT
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select month(datedevis) as MOIS
,vtiers.codename
,isnull(count(l.idlgndevisclient),0) as NB
from lgndevisclient l
left join devisclient d on d.iddevisclient=l.iddevisclient
left join vtiers on vtiers.idtiers=d.idclient
where selection=1 and year(datedevis)=@annee and (@site=0 or idsite=@site) and idstatut>=4
group by month(datedevis),vtiers.codename
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
---------------------------------------------
--       NB ITEM QUOTE PAR OPERATEUR
---------------------------------------------
CREATE proc [dbo].[STAT_QTN_ITEMSPAROPERATEUR]
-- JDOE_09NOV09-- nouveau parametre: @Operateur
@annee INT
, @site INT
,@Operateur int --0:Quote created by 1:Quote approved by
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select month(datedevis) as MOIS
,case when @Operateur=0 then operateur else isnull(u.libelle,'') end as OPERATEUR
,isnull(count(l.idlgndevisclient),0) as NB
from lgndevisclient l
left join devisclient d on d.iddevisclient=l.iddevisclient
left join VUSER_LIST u on u.id=idopstatut-- JDOE_09NOV09
where selection=1 and year(datedevis)=@annee and (@site=0 or idsite=@site) and idstatut>=4
group by month(datedevis),case when @Operateur=0 then operateur else isnull(u.libelle,'') end
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.2 (the last script that creates or alters it).
---------------------------------------------
--       NB QUOTE PAR CUSTOMER
---------------------------------------------
CREATE proc [dbo].[STAT_QTN_PARCUSTOMER]
@annee INT
, @site INT
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select month(datedevis) as MOIS
,vtiers.codename
,isnull(count(iddevisclient),0) as NB
from devisclient d
left join vtiers on vtiers.idtiers=d.idclient
where year(datedevis)=@annee and (@site=0 or idsite=@site) and d.idstatut>=4
group by month(datedevis),vtiers.codename
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
---------------------------------------------
--       NB QUOTE PAR OPERATEUR
---------------------------------------------
CREATE proc [dbo].[STAT_QTN_PAROPERATEUR]
@annee INT
, @site INT
,@Operateur int --0:Quote created by 1:Quote approved by
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select month(datedevis) as MOIS
,case when @Operateur=0 then operateur else isnull(u.libelle,'') end as OPERATEUR
,isnull(count(iddevisclient),0) as NB
from devisclient d
left join VUSER_LIST u on u.id=idopstatut-- JDOE_09NOV09
where year(datedevis)=@annee and (@site=0 or idsite=@site) and d.idstatut>=4
group by month(datedevis),case when @Operateur=0 then operateur else isnull(u.libelle,'') end
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.0 (the last script that creates or alters it),
-- with @IDVENDORPO that RSFreeRequest.getStat_Reappro passes after @IDVENDOR: @IDVENDOR is the vendor
-- with the part in his price list, @IDVENDORPO the vendor of the part's purchase orders of the period.
--PAUL_05MAY09: Vendor and Manufaturer Filter

CREATE proc [dbo].[STAT_REAPPRO]
@datedebutperiode datetime
, @IDDEPOT int
, @RATIOPERIODECOMMANDE FLOAT
, @IDCUSTOMER INT
, @IDFAMILLE int
, @IDVENDOR int
, @IDVENDORPO int
, @IDMANUFACTURER int
as
begin

delete [dbo].STAT_REAPPRO_TEMPO

insert into [dbo].STAT_REAPPRO_TEMPO
select lgnssel.idref as IDREF
,min(ref.pn) AS PN
,min(description.libelle) as PN_DESCRIPTION
,SUM(isnull(LGNSSEL.QTEUOMBASE,0)) as QTESORTIE
,isnull((select sum(qtestockuombase) from lgnedispo where lgnedispo.idref=LGNSSEL.idref and lgnedispo.iddepot=@IDDEPOT),0)as QTESTOCK
,isnull((select sum(qtedispouombase) from lgnedispo where lgnedispo.idref=LGNSSEL.idref and lgnedispo.iddepot=@IDDEPOT),0)as QTESTOCKDISPO
,(
      select isnull(sum(QTEUOMBASETORECEIVE),0)
      from VLGNCMDFOUR
      left join cmdfour on cmdfour.idcmdfour=vlgncmdfour.idcmdfour
      left join depot on depot.idtiers=cmdfour.idfour
      where VLGNCMDFOUR.idref=min(lgne.idref) and iddepotrece=min(lgne.iddepot) and VLGNCMDFOUR.selection=1 and idstatut>=33 and idstatut<35 and depot.iddepot is NULL
)AS QTECOMMANDE
,(
      select isnull(sum(QTEUOMBASETORECEIVE),0)
      from VLGNCMDFOUR
      left join cmdfour on cmdfour.idcmdfour=vlgncmdfour.idcmdfour
      left join depot on depot.idtiers=cmdfour.idfour
      where VLGNCMDFOUR.idref=min(lgne.idref) and iddepotrece=min(lgne.iddepot) and VLGNCMDFOUR.selection=1 and idstatut>=33 and idstatut<35 and depot.iddepot is NULL and idlgncmdclient is null
)AS QTECOMMANDEDISPO
,(
      select isnull(sum(QTEUOMBASETORECEIVE),0)
      from VLGNCMDFOUR
      left join cmdfour on cmdfour.idcmdfour=vlgncmdfour.idcmdfour
      left join depot on depot.idtiers=cmdfour.idfour
      where VLGNCMDFOUR.idref=min(lgne.idref) and iddepotrece=min(lgne.iddepot) and VLGNCMDFOUR.selection=1 and idstatut<33 and depot.iddepot is NULL
)AS QTEPRECOMMANDE
,(
      select isnull(sum(QTEUOMBASETORECEIVE),0)
      from VLGNCMDFOUR
      left join cmdfour on cmdfour.idcmdfour=vlgncmdfour.idcmdfour
      left join depot on depot.idtiers=cmdfour.idfour
      where VLGNCMDFOUR.idref=min(lgne.idref) and iddepotrece=min(lgne.iddepot) and VLGNCMDFOUR.selection=1 and idstatut<33 and depot.iddepot is NULL and idlgncmdclient is null
)AS QTEPRECOMMANDEDISPO
,min(isnull(stock.qtemini,0)) as QTEMIN
,min(isnull(stock.qtemaxi,0)) as QTEMAXI
,min(isnull(stock.qtereappro,0)) as QTEREAPPRO
,min(UOM.LIBELLE) as UOM
,count(distinct lgncmdclient.idcmdclient) as NBCOMMANDES
--PAUL 20FEV09: les prix sont faux mais le calcul avec les convertion est trop long !
--,SUM(isnull(LGNSSEL.QTE,0)*dbo.ConversionDevise(LGNcmdclient.prixunitv,LGNcmdclient.iddevisev,2,exp.dateexp,0))/isnull(sum(isnull(LGNSSEL.QTE,0)),9999999999) as SELLUNITPRICE
,SUM(LGNcmdclient.prixunitv) as SELLUNITPRICE
-------------------
--PAUL 20FEV09: les prix sont faux mais le calcul avec les convertion est trop long !
--,SUM(isnull(LGNSSEL.QTE,0)*dbo.ConversionDevise(LGNcmdclient.prixunitv,LGNcmdclient.iddevisev,2,exp.dateexp,0)) as VOLUMEBUDGETAIRESORTIES
,SUM(isnull(LGNSSEL.QTE,0)*LGNcmdclient.prixunitv) as VOLUMEBUDGETAIRESORTIES
-------------------
,(
	select top 1 idfour
	from lgne as lgne2
	left join rece on rece.idrece=lgne2.idrece
	left join lgncmdfour on lgncmdfour.idlgncmdfour=lgne2.idlgncmdfour
	left join cmdfour on cmdfour.idcmdfour=lgncmdfour.idcmdfour
	where lgne2.idref=lgnssel.idref and lgne2.iddepot=@IDDEPOT and not lgncmdfour.idlgncmdfour is null and lgne2.selection=1
	order by daterece desc
) AS IDLASTVENDOR
,(
--PAUL 20FEV09: les prix sont faux mais le calcul avec les convertion est trop long !
--select top 1 dbo.ConversionDevise(lgne2.prix/isnull(uompn.valeur,1),lgne2.iddevise,2,rece.daterece,0)
	select top 1 lgne2.prix
-----------------------------------------------------
	from lgne as lgne2
	left join rece on rece.idrece=lgne2.idrece
	left join uompn on uompn.iduom=lgne2.iduom and uompn.idref=lgne2.idref
	where lgne2.idref=lgnssel.idref and lgne2.iddepot=@IDDEPOT and not lgne2.idlgncmdfour is null and lgne2.selection=1
	order by daterece desc
) AS LASTPURCHASEPRICE
,(
	select top 1 datediff(day,cmdfour.datecmd,rece.daterece)
	from lgne as lgne2
	left join rece on rece.idrece=lgne2.idrece
	left join lgncmdfour on lgncmdfour.idlgncmdfour=lgne2.idlgncmdfour
	left join cmdfour on cmdfour.idcmdfour=lgncmdfour.idcmdfour
	where lgne2.idref=lgnssel.idref and lgne2.iddepot=@IDDEPOT and not lgncmdfour.idlgncmdfour is null and lgne2.selection=1
	order by daterece desc
) AS LASTLEADTIME
from lgnssel
left join ref on ref.idref=lgnssel.idref
left join DESCRIPTION on description.iddescription=ref.iddescription
left join lgnexpclient on lgnexpclient.idlgns=lgnssel.idlgns
left join exp on exp.idexp=lgnexpclient.idexp
left join uom on uom.iduom=ref.iduombase
left join es on es.idlgns=lgnssel.idlgns
left join lgne on lgne.idlgne=es.idlgne
--left join lgnedispo on lgnedispo.idlgne=lgne.idlgne
left join stock on stock.idref=ref.idref and stock.iddepot=lgne.iddepot
left join lgncmdclient on lgncmdclient.idlgncmdclient=lgnexpclient.idlgncmdclient
left join cmdclient on cmdclient.idcmdclient=lgncmdclient.idcmdclient
where (@idfamille=0 or ref.idfamille = @IDFAMILLE)
and exp.dateexp>=@datedebutperiode and lgne.iddepot=@IDDEPOT and not(lgnexpclient.idlgncmdclient is null) 
and (@IDCUSTOMER=0 or cmdclient.idclient=@IDCUSTOMER)
and (@IDVENDOR=0 or(select count(idcat) from catalogue where idtiers=@IDVENDOR and idref=lgnssel.idref)>0)
and (@IDVENDORPO=0 or(select count(lgncmdfour.idlgncmdfour) from lgncmdfour inner join cmdfour on cmdfour.idcmdfour=lgncmdfour.idcmdfour where cmdfour.idfour=@IDVENDORPO and lgncmdfour.idref=lgnssel.idref and cmdfour.datecmd>=@datedebutperiode)>0)
and (@IDMANUFACTURER=0 or ref.idfabricant=@IDMANUFACTURER)
group by lgnssel.idref,ref.idref,ref.idfabricant
--order by SUM(isnull(LGNSSEL.QTEUOMBASE,0)) desc

select *
,QTESTOCKDISPO+QTECOMMANDEDISPO as QTETOTALEDISPO
,case when (QTESORTIE*@RATIOPERIODECOMMANDE-(QTESTOCKDISPO+QTECOMMANDEDISPO))>qtereappro-QTESTOCKDISPO-qtecommandedispo then cast((QTESORTIE*@RATIOPERIODECOMMANDE-(QTESTOCKDISPO+QTECOMMANDEDISPO))+.5 as int) else cast(qtereappro-(QTESTOCKDISPO+qtecommandedispo) as int) end as QTEACOMMANDER
from STAT_REAPPRO_TEMPO
where ((QTESORTIE*@RATIOPERIODECOMMANDE-(QTESTOCKDISPO+QTECOMMANDEDISPO))>0 and NBCOMMANDES>0) or (qtestock<qtemin)
order by NBCOMMANDES desc,QTEACOMMANDER desc
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.2 (the last script that creates or alters it).
---------------------------------------------
--       NB ITEM REQ PAR CLIENT
---------------------------------------------
CREATE proc [dbo].[STAT_REQ_ITEMSPARCUSTOMER]
@annee INT
, @site INT
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select MOIS,OPERATEUR,count(*) as NB from
(select month(datecmd) as MOIS
,codename as OPERATEUR
--,isnull(count(lc.idlgncmdclient),0) as NB
from lgncmdclient lc
left join cmdclient c on c.idcmdclient=lc.idcmdclient
left join vtiers on vtiers.idtiers=c.idclient
where lc.selection=1 and year(datecmd)=@annee and (@site=0 or c.idsite=@site) and c.idtypereq is null and c.idstatut>=13) AS CALCUL1
group by MOIS,OPERATEUR
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
---------------------------------------------
--       NB ITEM REQ PAR OPERATEUR (QTN)
---------------------------------------------
CREATE proc [dbo].[STAT_REQ_ITEMSPAROPERATEUR]
-- JDOE_09NOV09-- nouveau parametre: @Operateur
@annee INT
, @site INT
,@Operateur int --0:Quote created by 1:Quote approved by
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select MOIS,OPERATEUR,count(*) as NB from
(select month(datecmd) as MOIS
,isnull(dbo.GET_OPERATEUR_FROM_IDCMDCLIENT(c.idcmdclient,@Operateur),'Without quote') as OPERATEUR
--,isnull(count(lc.idlgncmdclient),0) as NB
from lgncmdclient lc
left join cmdclient c on c.idcmdclient=lc.idcmdclient
where lc.selection=1 and year(datecmd)=@annee and (@site=0 or c.idsite=@site) and c.idtypereq is null and c.idstatut>=13) AS CALCUL1
group by MOIS,OPERATEUR
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE proc [dbo].[STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER]
--JDOE_09NOV09 : idcriticite et typeorigine
--JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
@datedebut datetime
,@datefin datetime
,@idsite int
,@idcriticite int --facultatif
,@typeorigine int --facultatif
as
/*
exec STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER '01-01-2009','12-31-2009',3,0,0
*/
select idclient,CUSTOMER_CODE,CUSTOMER_NAME
,count(distinct idcmdclient) AS NB_CMD_REQ
,count(*)as NB_LINES 
,sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED 
,cast(100.0*sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end)/count(*) as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED
from STAT_REQ_LEADTIME_EVALUATION
where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite 
and (@idcriticite=0 or idcriticite=@idcriticite) and (@typeorigine=0 or typeorigine=@typeorigine) 
and EXCLUDE_PROCESSINGTIME_STAT=0--JDOE_10NOV09
group by idclient,customer_code,customer_name
order by NB_CMD_REQ desc
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.2 (the last script that creates or alters it).
---------------------------------------------
--       NB REQ PAR CLIENT
---------------------------------------------
CREATE proc [dbo].[STAT_REQ_PARCUSTOMER]
@annee INT
, @site INT
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select MOIS,OPERATEUR,count(*) as NB from
(select month(datecmd) as MOIS
,vtiers.codename as OPERATEUR
--,isnull(count(lc.idlgncmdclient),0) as NB
from cmdclient c
left join vtiers on vtiers.idtiers=c.idclient
where year(datecmd)=@annee and (@site=0 or c.idsite=@site) and c.idtypereq is null and c.idstatut>=13) AS CALCUL1
group by MOIS,OPERATEUR
-- Présentation
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
---------------------------------------------
--       NB REQ PAR OPERATEUR (QTN)
---------------------------------------------
CREATE proc [dbo].[STAT_REQ_PAROPERATEUR]
-- JDOE_09NOV09-- nouveau parametre: @Operateur
@annee INT
, @site INT
,@Operateur int --0:Quote created by 1:Quote approved by
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select MOIS,OPERATEUR,count(*) as NB from
(select month(datecmd) as MOIS
,isnull(dbo.GET_OPERATEUR_FROM_IDCMDCLIENT(c.idcmdclient,@Operateur),'Without quote') as OPERATEUR
--,isnull(count(lc.idlgncmdclient),0) as NB
from cmdclient c
where year(datecmd)=@annee and (@site=0 or c.idsite=@site) and c.idtypereq is null and c.idstatut>=13) AS CALCUL1
group by MOIS,OPERATEUR
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE proc [dbo].[STAT_SALES_ANALYSIS]
@annee INT
, @site INT
, @decoupage INT-- (0:Opérateur Quote Created by)(1:Opérateur Quote approved by) (2:Customer)
, @Content INT-- Meusure (0:QTN) (1:QTNitems) (2:REQ) (3:REQitems) (4:Transformation Rate) (5:Item Tranformation Rate)
as
/*------------------------------
-- JDOE_09NOV09-- Analyse par (0:Opérateur) (1:Customer) devient  Analyse par (0:Opérateur Quote Created by)(1:Opérateur Quote approved by) (2:Customer)
-------------------------------*/
begin

/*
exec dbo.[STAT_SALES_ANALYSIS] 2009,3,0,5
exec dbo.[STAT_SALES_ANALYSIS] 2009,3,1,5
*/
print 'purge'
delete TEMPO_NBPARCORMERCIALPARMOIS

print 'précalcul'
if @decoupage=0 or @decoupage=1 --Opérateur Quote Created by or Quote approved by
begin
	if @Content=0 exec STAT_QTN_PAROPERATEUR @annee,@site,@decoupage
	if @Content=1 exec STAT_QTN_ITEMSPAROPERATEUR @annee,@site,@decoupage
	if @Content=2 exec STAT_REQ_PAROPERATEUR @annee,@site,@decoupage
	if @Content=3 exec STAT_REQ_ITEMSPAROPERATEUR @annee,@site,@decoupage
	if @Content=4 exec STAT_QTNTOREQ_RATE_PAROPERATEUR @annee,@site,@decoupage
	if @Content=5 exec STAT_QTNTOREQ_ITEMRATE_PAROPERATEUR @annee,@site,@decoupage
end
if @decoupage=2--Customer
begin
	if @Content=0 exec STAT_QTN_PARCUSTOMER @annee,@site
	if @Content=1 exec STAT_QTN_ITEMSPARCUSTOMER @annee,@site
	if @Content=2 exec [STAT_REQ_PARCUSTOMER] @annee,@site
	if @Content=3 exec [STAT_REQ_ITEMSPARCUSTOMER] @annee,@site
	if @Content=4 exec [STAT_QTNTOREQ_RATE_PARCUSTOMER] @annee,@site
	if @Content=5 exec [STAT_QTNTOREQ_ITEMRATE_PARCUSTOMER] @annee,@site
end

print 'Présentation'
select l.OPERATEUR 
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=1),0)as 'JAN'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=2),0)as 'FEB'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=3),0)as 'MAR'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=4),0)as 'APR'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=5),0)as 'MAY'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=6),0)as 'JUN'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=7),0)as 'JUL'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=8),0)as 'AUG'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=9),0)as 'SEP'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=10),0)as 'OCT'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=11),0)as 'NOV'
,isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=12),0)as 'DEC'
,case when (@Content>=4) then 
	isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=13),0) 
	else
	isnull((select sum(NB) from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur),0)
	end	as 'TOTAL'
from TEMPO_NBPARCORMERCIALPARMOIS l
group by l.operateur
order by l.operateur
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE proc [dbo].[STAT_SALES_DELAY_PER_CUSTOMER]
--JDOE_09OnV09 : idcriticite
--JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
@datedebut datetime
,@datefin datetime
,@idsite int
,@idcriticite int --facultatif
as
/*
exec STAT_SALES_DELAY_PER_CUSTOMER '01-01-2009','12-31-2009',3,0
*/

select idclient,CUSTOMER_CODE,CUSTOMER_NAME
,count(*) AS NB_CMD_REQ
,sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_CMD_REQ_DELAYED
,cast(100.0*sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end)/count(*) as decimal(10,1))as PERCENTAGE_OF_REQ_DELAYED
from STAT_SALES_DELAY
where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite 
and (@idcriticite=0 or idcriticite=@idcriticite)--JDOE_09NOV09
and EXCLUDE_PROCESSINGTIME_STAT=0--JDOE_10NOV09
group by idclient,customer_code,customer_name
order by NB_CMD_REQ desc
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE proc [dbo].[STAT_TOTAL_DELAY_PER_CUSTOMER]
-- JDOE_09NOV09 : idcriticite et typeorigine
-- JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
@datedebut datetime
,@datefin datetime
,@idsite int
,@idcriticite int --facultatif
,@typeorigine int --facultatif
as
/*
exec STAT_TOTAL_DELAY_PER_CUSTOMER '01-01-2009','12-31-2009',3,0,0
*/
select idclient,CUSTOMER_CODE,CUSTOMER_NAME
,count(distinct idcmdclient) AS NB_CMD_REQ
,count(*)as NB_LINES 
,sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED 
,cast(100.0*sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end)/count(*) as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED
from STAT_TOTAL_DELAY
where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite
and (@idcriticite=0 or idcriticite=@idcriticite) and (@typeorigine=0 or typeorigine=@typeorigine)--JDOE_09NOV09
and EXCLUDE_PROCESSINGTIME_STAT=0--JDOE_10NOV09
group by idclient,customer_code,customer_name
order by NB_CMD_REQ desc
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.3.0 (the last script that creates or alters it).
CREATE proc [dbo].[UPDATE_DATEELIGIBILITE]
@IdCmdClient int
as
begin
	insert into ELIGIBILITE  
	select r.IDLGNCMDCLIENT,r.IDLGNE,getdate() from LGNCMDCLIENT l
	left join RESESTOCK r on r.IDLGNCMDCLIENT=l.IDLGNCMDCLIENT
	left join ELIGIBILITE e on e.IDLGNCMDCLIENT=r.IDLGNCMDCLIENT and e.IDLGNE=r.IDLGNE
	left join lgne on lgne.idlgne=r.IDLGNE --JDOE_08JAN09 pour ne pas rendre éligible lorsque il y a une non conformité
	where l.IDCMDCLIENT=@IdCmdClient and e.idlgne is null and r.IDLGNCMDCLIENT is not null and r.IDLGNE is not null and lgne.discrepancy=0
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.3 (the last script that creates or alters it).
CREATE proc [dbo].[UPDATE_REMINDER]
@IdCmdFour int

AS
begin
 
declare @IdStatutPo int
set @IdStatutPo=(select idstatut from cmdfour where idcmdfour=@IdCmdFour)

if @IdStatutPo=33 or @IdStatutPo=34
BEGIN
	--on cré des reminder pour chaque ligne PO qui n'en n'on pas...
	insert into reminder	
	select l.idlgncmdfour,0
	,dbo.[DATEADD_NBJOUROUVRABLE](-1,dateadd(day, l.delais, dbo.getdatepure(po.dateclot)))
	,0,0,'','',null,'',null,getdate(), null from lgncmdfour l
	left join reminder r on r.idlgncmdfour=l.idlgncmdfour
	left join cmdfour po on po.idcmdfour=l.idcmdfour
	where l.idcmdfour=@IdCmdFour and r.id is null and l.selection<>0
	order by l.idlgncmdfour
END
/* DEPUIS v2.1.72.3 on conserve l'historique
if @IdStatutPo>34
BEGIN
	--Lorsque le statut est cloturé, on efface les rappels
	delete from REMINDER where idlgncmdfour in (select idlgncmdfour from lgncmdfour where idcmdfour=@IdCmdFour)
END*/

end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.5.4 (the last script that creates or alters it).
CREATE  PROC [dbo].[WEB_GETSTOCK_CUSTOMER]
@idtiers_customer as int
AS
/*
Stock de fabrikam
exec [WEB_GETSTOCK_CUSTOMER] 6617
*/
select PN,DESCRIPTION,CONDITION,sum(QTESTOCK) as QTESTOCK,sum(QTEBOOKED) as QTEBOOKED,UOMBASE from VRECEIPTENTRY
left join WEB_STOREACCESSBYCUSTOMER w on w.idtiers_store=VRECEIPTENTRY.iddepot
where (LGNESTATUS='Available' or LGNESTATUS='Reserved') and w.idtiers_customer=@idtiers_customer
group by PN,DESCRIPTION,CONDITION,UOMBASE
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.5.4 (the last script that creates or alters it).
CREATE  PROC [dbo].[WEB_GETSTOCK_USER]
@PN as varchar(100),
@Condition as varchar(100),
@Store as varchar(100)

/*
exec [WEB_GETSTOCK_USER] 'asna',null,null
*/

AS
set @PN=isnull(@PN,'')+'%'
set @Condition=isnull(@Condition,'')+'%'
set @Store=isnull(@Store,'')+'%'

select top 1000 PN,DESCRIPTION,CONDITION,sum(QTESTOCK) as QTESTOCK,sum(QTEBOOKED) as QTEBOOKED,sum(QTEDISPO) as QTEDISPO,UOMBASE,DEPOT
from VRECEIPTENTRY
where (LGNESTATUS='Available' or LGNESTATUS='Reserved')
and DEPOT like @Store
and PN like @PN
and CONDITION like @Condition
group by PN,DESCRIPTION,CONDITION,UOMBASE,DEPOT
order by PN,DESCRIPTION,CONDITION
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.5.4 (the last script that creates or alters it).
CREATE proc [dbo].WEB_TGA__REQUEST_FOR_INFO
@PN varchar(1000),
@DESC varchar(1000)

-- LISTE DES PNs ayant des ITEMs NON VENDUS QUI REPONDENT AU FILTRE
-- LE FILTRE EST UNE RACINE des PN recherchés et/ou de la description de ceux-ci
/*
exec WEB_TGA__REQUEST_FOR_INFO 'asna',null -- Recherche sur le pn
exec WEB_TGA__REQUEST_FOR_INFO '','clamp'-- Recherche sur la description
exec WEB_TGA__REQUEST_FOR_INFO 'asna','clamp'-- Recherche sur les deux filtres
*/

as

set @PN=isnull(@PN,'')+'%'
set @DESC=isnull(@DESC,'')+'%'

select PN,DESCRIPTION,FABRICANT,DEPOT,CONDITION
,cast (0 as bit) as SELECTION
from VRECEIPTENTRY
where PN like @PN and DESCRIPTION like @DESC and LGNESTATUS<>'Sold out' and LGNESTATUS<>'Not for Sale'
group by PN,DESCRIPTION,FABRICANT,DEPOT,CONDITION
order by PN,DESCRIPTION
GO

-- Database gaps
-- Vendors of the part numbers like @PN, from their catalogues (Stock > Search vendor from PN, DTS_SearchVendorFromPN).
CREATE PROCEDURE [dbo].[GET_SEARCH_VENDOR_FROM_PN] @PN varchar(100)
AS
SELECT REF.IDREF AS idref, REF.PN AS pn, DESCRIPTION.LIBELLE AS libelle, TIERS.IDTIERS AS idtiers, TIERS.CODE + ' - ' + TIERS.NOM AS codename
FROM CATALOGUE
INNER JOIN REF ON REF.IDREF = CATALOGUE.IDREF
INNER JOIN TIERS ON TIERS.IDTIERS = CATALOGUE.IDTIERS
LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION
WHERE REF.PN LIKE '%' + @PN + '%'
ORDER BY REF.PN, TIERS.CODE
GO

-- Purchase orders per vendor and month of @YEAR at the outlet @IDOUTLET (FRM_VendorAnalysis, DTS_POPerVendor).
CREATE PROCEDURE [dbo].[STAT_POPERFOUR] @YEAR int, @IDOUTLET int
AS
SELECT TIERS.CODE + ' - ' + TIERS.NOM AS VENDOR
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 1 THEN 1 ELSE 0 END) AS [01]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 2 THEN 1 ELSE 0 END) AS [02]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 3 THEN 1 ELSE 0 END) AS [03]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 4 THEN 1 ELSE 0 END) AS [04]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 5 THEN 1 ELSE 0 END) AS [05]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 6 THEN 1 ELSE 0 END) AS [06]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 7 THEN 1 ELSE 0 END) AS [07]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 8 THEN 1 ELSE 0 END) AS [08]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 9 THEN 1 ELSE 0 END) AS [09]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 10 THEN 1 ELSE 0 END) AS [10]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 11 THEN 1 ELSE 0 END) AS [11]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 12 THEN 1 ELSE 0 END) AS [12]
	, COUNT(*) AS TOTAL
FROM CMDFOUR INNER JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDFOUR
WHERE YEAR(CMDFOUR.DATECMD) = @YEAR AND CMDFOUR.IDSITE = @IDOUTLET
GROUP BY TIERS.CODE, TIERS.NOM
ORDER BY VENDOR
GO

-- Purchase order lines per vendor and month of @YEAR at the outlet @IDOUTLET (FRM_VendorAnalysis, DTS_POPerVendor).
CREATE PROCEDURE [dbo].[STAT_ITEMSPERFOUR] @YEAR int, @IDOUTLET int
AS
SELECT TIERS.CODE + ' - ' + TIERS.NOM AS VENDOR
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 1 THEN 1 ELSE 0 END) AS [01]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 2 THEN 1 ELSE 0 END) AS [02]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 3 THEN 1 ELSE 0 END) AS [03]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 4 THEN 1 ELSE 0 END) AS [04]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 5 THEN 1 ELSE 0 END) AS [05]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 6 THEN 1 ELSE 0 END) AS [06]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 7 THEN 1 ELSE 0 END) AS [07]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 8 THEN 1 ELSE 0 END) AS [08]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 9 THEN 1 ELSE 0 END) AS [09]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 10 THEN 1 ELSE 0 END) AS [10]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 11 THEN 1 ELSE 0 END) AS [11]
	, SUM(CASE WHEN MONTH(CMDFOUR.DATECMD) = 12 THEN 1 ELSE 0 END) AS [12]
	, COUNT(*) AS TOTAL
FROM LGNCMDFOUR INNER JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR INNER JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDFOUR
WHERE YEAR(CMDFOUR.DATECMD) = @YEAR AND CMDFOUR.IDSITE = @IDOUTLET AND LGNCMDFOUR.SELECTION <> 0
GROUP BY TIERS.CODE, TIERS.NOM
ORDER BY VENDOR
GO

-- Receipts of purchase orders per vendor and month of @YEAR at the outlet @IDOUTLET (FRM_VendorAnalysis, DTS_POPerVendor).
CREATE PROCEDURE [dbo].[STAT_RFPERFOUR] @YEAR int, @IDOUTLET int
AS
SELECT TIERS.CODE + ' - ' + TIERS.NOM AS VENDOR
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 1 THEN 1 ELSE 0 END) AS [01]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 2 THEN 1 ELSE 0 END) AS [02]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 3 THEN 1 ELSE 0 END) AS [03]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 4 THEN 1 ELSE 0 END) AS [04]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 5 THEN 1 ELSE 0 END) AS [05]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 6 THEN 1 ELSE 0 END) AS [06]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 7 THEN 1 ELSE 0 END) AS [07]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 8 THEN 1 ELSE 0 END) AS [08]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 9 THEN 1 ELSE 0 END) AS [09]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 10 THEN 1 ELSE 0 END) AS [10]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 11 THEN 1 ELSE 0 END) AS [11]
	, SUM(CASE WHEN MONTH(RECE.DATERECE) = 12 THEN 1 ELSE 0 END) AS [12]
	, COUNT(*) AS TOTAL
FROM RECE INNER JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = RECE.IDCMDFOUR INNER JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDFOUR
WHERE YEAR(RECE.DATERECE) = @YEAR AND RECE.IDSITE = @IDOUTLET
GROUP BY TIERS.CODE, TIERS.NOM
ORDER BY VENDOR
GO

-- Discrepancies of received lines per vendor and month of @YEAR at the outlet @IDOUTLET (FRM_VendorAnalysis, DTS_POPerVendor).
CREATE PROCEDURE [dbo].[STAT_DISCREPANCIESPERFOUR] @YEAR int, @IDOUTLET int
AS
SELECT TIERS.CODE + ' - ' + TIERS.NOM AS VENDOR
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 1 THEN 1 ELSE 0 END) AS [01]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 2 THEN 1 ELSE 0 END) AS [02]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 3 THEN 1 ELSE 0 END) AS [03]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 4 THEN 1 ELSE 0 END) AS [04]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 5 THEN 1 ELSE 0 END) AS [05]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 6 THEN 1 ELSE 0 END) AS [06]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 7 THEN 1 ELSE 0 END) AS [07]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 8 THEN 1 ELSE 0 END) AS [08]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 9 THEN 1 ELSE 0 END) AS [09]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 10 THEN 1 ELSE 0 END) AS [10]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 11 THEN 1 ELSE 0 END) AS [11]
	, SUM(CASE WHEN MONTH(DISCREPANCY.DATEDISCREPANCY) = 12 THEN 1 ELSE 0 END) AS [12]
	, COUNT(*) AS TOTAL
FROM DISCREPANCY INNER JOIN LGNE ON LGNE.IDLGNE = DISCREPANCY.IDLGNE INNER JOIN RECE ON RECE.IDRECE = LGNE.IDRECE INNER JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = RECE.IDCMDFOUR INNER JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDFOUR
WHERE YEAR(DISCREPANCY.DATEDISCREPANCY) = @YEAR AND RECE.IDSITE = @IDOUTLET
GROUP BY TIERS.CODE, TIERS.NOM
ORDER BY VENDOR
GO

-- Third parties, sites, stores, PN and kits
-- The third-party caches of the client (RSCache.getListeCacheTiers, getDepot) reload only when their CACHEDATE
-- row moves: 1 TIERS_VENDOR (VCACHE_VENDOR), 2 TIERS_CUSTOMER_EXCLUSIVITY (customers and EXCLUSIVITE_CLIENT),
-- 3 TIERS_DEPOT (VCACHE_DEPOT). Each table that those lists read moves the rows that read it.
-- The simple lists (RSCache.getListeCacheSimple) likewise: 4 LIST_CONDITION, 5 LIST_DEVISE, 6 LIST_FAMILLE,
-- 7 LIST_MAINTENANCE, 8 LIST_RELATIONTYPEALTERNATE (which the units of measure are read against too), 9 LIST_CERTIFICATION.
CREATE TRIGGER [dbo].[TIERS_CACHEDATE] ON [dbo].[TIERS] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE IN (1, 2, 3)
GO
CREATE TRIGGER [dbo].[TIERSTYPETIERS_CACHEDATE] ON [dbo].[TIERSTYPETIERS] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE IN (1, 2)
GO
CREATE TRIGGER [dbo].[EXCLUSIVITE_CLIENT_CACHEDATE] ON [dbo].[EXCLUSIVITE_CLIENT] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 2
GO
CREATE TRIGGER [dbo].[CATTIERS_CACHEDATE] ON [dbo].[CATTIERS] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 1
GO
CREATE TRIGGER [dbo].[DEPOT_CACHEDATE] ON [dbo].[DEPOT] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 3
GO
CREATE TRIGGER [dbo].[COND_CACHEDATE] ON [dbo].[COND] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 4
GO
CREATE TRIGGER [dbo].[DEVISE_CACHEDATE] ON [dbo].[DEVISE] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 5
GO
CREATE TRIGGER [dbo].[FAMILLE_CACHEDATE] ON [dbo].[FAMILLE] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 6
GO
CREATE TRIGGER [dbo].[TYPEACTIONMAINT_CACHEDATE] ON [dbo].[TYPEACTIONMAINT] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 7
GO
CREATE TRIGGER [dbo].[RELATIONTYPEINTERCHANGE_CACHEDATE] ON [dbo].[RELATIONTYPEINTERCHANGE] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 8
GO
CREATE TRIGGER [dbo].[UOM_CACHEDATE] ON [dbo].[UOM] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 8
GO
CREATE TRIGGER [dbo].[CERTIFICATION_CACHEDATE] ON [dbo].[CERTIFICATION] AFTER INSERT, UPDATE, DELETE AS
UPDATE CACHEDATE SET DATEOFLASTMODIFY = GETDATE() WHERE IDCACHE = 9
GO

-- Customer invoices of the outlet @IDSITE dated from @DATEFROM to @DATETO with their margin (grid 2160, the invoicing
-- status of CCustomerInvoice.getEtatFacturation): the delivered parts at their purchase price (PO line of the receipt
-- line they left from) and stock price (receipt line), the invoiced lines, the invoice's costs; amounts in @IDDEVISE
-- (0: the currency the rates are given against) and the total in the invoice's own currency.
CREATE PROCEDURE [dbo].[GET_ETAT_FACTURATION] @IDSITE int, @DATEFROM datetime, @DATETO datetime, @IDDEVISE int
AS
SELECT a.idfacture, a.INVOICE, a.[DATE], a.CUSTOMER_CODE, a.CUSTOMER_NAME, a.PRIX_PN_ACHAT, a.PRIX_PN_STOCK, a.PRIX_PN_SALES, a.OTHER_COSTS,
	a.PRIX_PN_SALES + a.OTHER_COSTS AS TOTAL, a.PRIX_PN_SALES + a.OTHER_COSTS - a.PRIX_PN_ACHAT AS BENEFICE,
	ISNULL((SELECT LIBELLE FROM DEVISE WHERE IDDEVISE = @IDDEVISE), (SELECT TOP 1 DEVISE.LIBELLE FROM TAUX INNER JOIN DEVISE ON DEVISE.IDDEVISE = TAUX.IDDEVISEREF)) AS DEVISE,
	a.TOTAL_DEVISE_FACTURE, a.DEVISE_FACTURE
FROM (SELECT f.IDFACTURE AS idfacture, f.NUMDOC AS INVOICE, f.DATEDEBUTECH AS [DATE], t.CODE AS CUSTOMER_CODE, t.NOM AS CUSTOMER_NAME,
	ISNULL((SELECT SUM(dbo.ConversionDevise(s.QTEUOMBASE * c.PRIXUNIT, c.IDDEVISE, @IDDEVISE, f.DATEDEBUTECH, 0)) FROM LGNFACTURE lf INNER JOIN LGNS s ON s.IDLGNS = lf.IDLGN
		INNER JOIN SE ON SE.IDLGNS = s.IDLGNS INNER JOIN LGNE e ON e.IDLGNE = SE.IDLGNE INNER JOIN LGNCMDFOUR c ON c.IDLGNCMDFOUR = e.IDLGNCMDFOUR WHERE lf.IDFACTURE = f.IDFACTURE), 0) AS PRIX_PN_ACHAT,
	ISNULL((SELECT SUM(dbo.ConversionDevise(s.QTEUOMBASE * e.PRIX, e.IDDEVISE, @IDDEVISE, f.DATEDEBUTECH, 0)) FROM LGNFACTURE lf INNER JOIN LGNS s ON s.IDLGNS = lf.IDLGN
		INNER JOIN SE ON SE.IDLGNS = s.IDLGNS INNER JOIN LGNE e ON e.IDLGNE = SE.IDLGNE WHERE lf.IDFACTURE = f.IDFACTURE), 0) AS PRIX_PN_STOCK,
	ISNULL((SELECT SUM(dbo.ConversionDevise(lf.QTE * lf.PRIXREMISE, lf.IDDEVISE, @IDDEVISE, f.DATEDEBUTECH, 0)) FROM LGNFACTURE lf WHERE lf.IDFACTURE = f.IDFACTURE), 0) AS PRIX_PN_SALES,
	ISNULL((SELECT SUM(dbo.ConversionDevise(ff.VALEUR, ff.IDDEVISE, @IDDEVISE, f.DATEDEBUTECH, 0)) FROM FRAISFACTURE ff WHERE ff.IDFACTURE = f.IDFACTURE), 0) AS OTHER_COSTS,
	ISNULL((SELECT SUM(dbo.ConversionDevise(lf.QTE * lf.PRIXREMISE, lf.IDDEVISE, f.IDDEVISE, f.DATEDEBUTECH, 0)) FROM LGNFACTURE lf WHERE lf.IDFACTURE = f.IDFACTURE), 0)
		+ ISNULL((SELECT SUM(dbo.ConversionDevise(ff.VALEUR, ff.IDDEVISE, f.IDDEVISE, f.DATEDEBUTECH, 0)) FROM FRAISFACTURE ff WHERE ff.IDFACTURE = f.IDFACTURE), 0) AS TOTAL_DEVISE_FACTURE,
	d.LIBELLE AS DEVISE_FACTURE
	FROM FACTURE f LEFT JOIN TIERS t ON t.IDTIERS = f.IDTIERS LEFT JOIN DEVISE d ON d.IDDEVISE = f.IDDEVISE
	WHERE f.IDTYPEFACTURE = 1 AND f.IDSITE = @IDSITE AND f.DATEDEBUTECH >= @DATEFROM AND f.DATEDEBUTECH <= @DATETO) a
ORDER BY a.[DATE], a.INVOICE
GO

-- Stock tools, parameters and users
-- Discrepancy manager (Frm_discrepancyManager, CPN.getDiscrepancyManager, grid 2162): the discrepancies of the receipt
-- lines; 0 or null leaves a filter out, @open keeps those not corrected, @approved those closed by quality.
CREATE PROCEDURE [dbo].[GET_DISCREPANCY] @idsite int, @datefrom datetime, @dateto datetime, @open bit, @idfour int, @idcust int, @approved bit
AS
SELECT dis.IDDISCREPANCY, l.IDREF, lf.IDCMDFOUR, lc.IDCMDCLIENT, cc.IDCLIENT, cf.IDFOUR, r.IDSITE, dis.NUMDOC AS DISCREPANCY,
	dis.DATEDISCREPANCY AS datediscrepancy, REF.PN AS pn, l.QTE, uom.LIBELLE AS UOM, cd.LIBELLE AS CONDITION, dis.COMDISCREPANCY AS comdiscrepancy,
	dis.DATELIMITE AS datelimite, dis.DATECORRECTION, dis.COMCORRECTION, CASE WHEN dis.DATECORRECTION IS NULL THEN 1 ELSE 0 END AS OUVERTE,
	four.CODE AS VENDORCODE, four.NOM AS VENDORNAME, cli.CODE AS CUSTOMERCODE, cli.NOM AS CUSTOMERNAME, cc.OPERATEUR AS SALES_AGENT,
	dis.IDLGNE, cc.NUMDOC AS REQ, cf.NUMDOC AS PO, q.DATECLOTUREQUALITY AS DATECLOTUREQUAL, q.IDUSERQUALITY AS IDUSERQUAL,
	q.COMMENTQUALITY AS COMMENTQUAL, u.PRENOM + ' ' + u.NOM AS USERQUAL, CASE WHEN q.IDUSERQUALITY IS NULL THEN 1 ELSE 0 END AS OUVERTEQUAL
FROM DISCREPANCY dis INNER JOIN LGNE l ON l.IDLGNE = dis.IDLGNE LEFT JOIN RECE r ON r.IDRECE = l.IDRECE
	LEFT JOIN REF ON REF.IDREF = l.IDREF LEFT JOIN UOM uom ON uom.IDUOM = l.IDUOM LEFT JOIN COND cd ON cd.IDCOND = l.IDCOND
	LEFT JOIN LGNCMDFOUR lf ON lf.IDLGNCMDFOUR = l.IDLGNCMDFOUR LEFT JOIN CMDFOUR cf ON cf.IDCMDFOUR = lf.IDCMDFOUR
	LEFT JOIN TIERS four ON four.IDTIERS = cf.IDFOUR LEFT JOIN LGNCMDCLIENT lc ON lc.IDLGNCMDCLIENT = lf.IDLGNCMDCLIENT
	LEFT JOIN CMDCLIENT cc ON cc.IDCMDCLIENT = lc.IDCMDCLIENT LEFT JOIN TIERS cli ON cli.IDTIERS = cc.IDCLIENT
	LEFT JOIN DISCREPANCY_QUALITY q ON q.IDDISCREPANCY = dis.IDDISCREPANCY LEFT JOIN UTILISATEUR u ON u.IDUTILISATEUR = q.IDUSERQUALITY
WHERE (ISNULL(@idsite, 0) = 0 OR r.IDSITE = @idsite) AND (@datefrom IS NULL OR dis.DATEDISCREPANCY >= @datefrom)
	AND (@dateto IS NULL OR dis.DATEDISCREPANCY <= @dateto) AND (ISNULL(@open, 0) = 0 OR dis.DATECORRECTION IS NULL)
	AND (ISNULL(@idfour, 0) = 0 OR cf.IDFOUR = @idfour) AND (ISNULL(@idcust, 0) = 0 OR cc.IDCLIENT = @idcust)
	AND (ISNULL(@approved, 0) = 0 OR q.IDUSERQUALITY IS NOT NULL)
ORDER BY dis.DATEDISCREPANCY
GO
