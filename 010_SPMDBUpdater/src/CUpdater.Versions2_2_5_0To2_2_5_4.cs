namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        #region Mise à jour version 2.2.5.3
        /// <summary>
        /// WEB_GETSTOCK_CUSTOMER counts only Available and Reserved lines in stores paired with the
        /// customer in the new WEB_STOREACCESSBYCUSTOMER table; unpaired rows carry a null customer
        /// and fail the where test. WEB_GETSTOCK_USER makes each filter a prefix, with null
        /// matching all ('asna' becomes 'asna%'), and returns at most 1000 rows. The two foreign
        /// keys into coord are dropped so that duplicate main addresses can be deleted. The trigger
        /// then raises an error when an insert or update leaves a tiers with more than one idtype 1
        /// row: if tiers 5 has main row 40, adding a second gives count 2.
        /// </summary>
        private void updateVersion2_2_5_4()
        {
            // The delete keeps only the lowest idcoord per tiers among main addresses (idtype=1).
            // For example, a tiers with main rows 40, 57 and 63 keeps 40, and 57 and 63 are
            // deleted. The full copy of coord is taken first so the removed rows can be restored.
            string stringSql = @"-- version  2.2.5.4
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
GO

create table dbo.WEB_STOREACCESSBYCUSTOMER
(
IDTIERS_CUSTOMER int references tiers(idtiers) 
, IDTIERS_STORE int references tiers(idtiers)
)
go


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



alter proc [dbo].WEB_TGA__REQUEST_FOR_INFO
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
go

-- ne sert a rien car le site (addresse du contact) n'est pas chargé depuis les tables de copie
-- et empeche de faire des suppressions dans la table d'origine
-- pour diverse raisons il faut faire comme ça
alter table rep_contactcmdclient drop constraint fk__rep_contactcmdclient_idsite__coord_idcoord
alter table rep_contactcmdfour drop constraint fk__rep_contactcmdfour_idsite__coord_idcoord
go

--liste des coordonnées Principales (type=1) dupliquées
select * into BAKCUP_COORD_23FEV2010 from coord 
GO
delete from coord where idcoord in (
select idcoord from coord where idtiers in
(select idtiers from coord 
where idtype=1
group by idtiers
having count(idtiers)>1)
and idtype=1
and idcoord not in (
--liste des coordonnées Principales (type=1), dupliquées à conserver
select min(idcoord) as idcoord from coord 
where idtype=1
group by idtiers
having count(idtiers)>1
)
)
GO

CREATE TRIGGER [dbo].[COORD_INSERT_UPDATE]
ON [dbo].[COORD]
FOR INSERT,UPDATE
AS
BEGIN
	-- PAUL_23FEV2010 : PROTECTION CONTRE LE DUPLICATA DES ADRESSES PRINCIPALES
	-- Il faut, pour pouvoir ajouter la coordonnée principale d'un tiers, qu'elle n'existe pas.
	-- Il est par contre possible d'avoir plusieurs coordonnées pour les Livraison, Factures...
	-- Donc impossible d'ajouter une contrainte.
	-- Même si c'est peu probable que le bug vienne de là, on peut refaire le test à l'update
	if exists(select idtiers from coord where idtiers in (select distinct idtiers from inserted where idtype=1) and idtype=1 group by idtiers having count(idcoord)>1)
	RAISERROR  ('SPM INTERNAL ERROR: ***MULTIPLE MAIN ADDRESS IN TABLE [COORD] DETECTED***',11,1)
END
GO

insert into versionbdd values ('2.2.5.4', getdate())
";

            // Runs the script batch by batch, with the batches split by GO.
            parseStringAndUpdate(stringSql);
        }
        /// <summary>
        /// LGNESTATUS takes the first case that matches, in this order: no stock gives 'Sold out',
        /// no free quantity gives 'Reserved', availableforsale 0 gives 'Not for Sale', idcond 11 or
        /// a discrepancy gives 'Not Available', and anything else is 'Available'. A line with stock
        /// 2, free quantity 0 and a discrepancy is therefore 'Reserved'. The three _PILOTERESA
        /// columns are filled only while the customer order's idstatut is below 16. They are null
        /// otherwise, including when the line has no linked customer order. DEPOT is the store's
        /// codename from vtiers, and CONDITION is the COND label.
        /// </summary>
        private void updateVersion2_2_5_3()
        {
            // Applies 2.2.5.3. The view must be altered before the procedure is created, because
            // the procedure reads the new DEPOT and CONDITION columns.
            string stringSql = @"-- version  2.2.5.3
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
GO
-- PAUL_30SEP09: modification du statut. si non conformité ouverte=>Not Available et Sold Out passe avant not available
-- LUCA_21OCT09: modification du as pour les 3 dates de fab.
-- PAUL_04NOV09: ajout du pilotage pour le réservation en cas de modification de la qte reçue.
-- PAUL_17FEV10: ajout du dépot et de la condition pour SPMWEB
ALTER view [dbo].[VRECEIPTENTRY]-- Vue de l'ITEM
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

create proc [dbo].WEB_TGA__REQUEST_FOR_INFO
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

select PN,DESCRIPTION,FABRICANT,DEPOT,CONDITION as LGNESTATUS /*RENOMMER LA COLONE !!!*/
,cast (0 as bit) as SELECTION
from VRECEIPTENTRY
where PN like @PN and DESCRIPTION like @DESC and LGNESTATUS<>'Sold out' and LGNESTATUS<>'Not for Sale'
group by PN,DESCRIPTION,FABRICANT,DEPOT,CONDITION
order by PN,DESCRIPTION
go

insert into versionbdd values ('2.2.5.3', getdate())
";

            parseStringAndUpdate(stringSql);
        }
        
        #endregion
        #region Mise à jour version 2.2.5.0
        private void updateVersion2_2_5_0()
        {
            // Applies 2.2.5.0. Keeping only invoices of idtypefacture 1, or rows with no invoice,
            // stops a shipment line from repeating once per linked invoice.
            string stringSql = @"-- version  2.2.5.0
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
GO

ALTER view [dbo].[VLGNEXPCLIENT_PKG]
as
/*
select top 10 * from VLGNEXPCLIENT_PKG where REFCLIENT is not null

*/

select lexp.IDLGNEXPCLIENT,lexp.IDEXP, exp.idpackinglist
,lexp.NUMEROPACKAGE
,fac.NUMDOC as INVOICE_NUMBER
,REF.PN
,d.LIBELLE as [DESCRIPTION]
,lcmd.Item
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
left join (lgnfacture lfac inner join FACTURE fac on fac.IDFACTURE=lfac.idfacture and fac.idtypefacture=1) on lfac.idlgn=lexp.idlgns
left join UOM on uom.IDUOM=lgns.IDUOM
left join ES on ES.IDLGNS=lgns.IDLGNS
left join lgne on lgne.IDLGNE=ES.IDLGNE
left join lgncmdfour lpo on lpo.IDLGNCMDFOUR=lgne.IDLGNCMDFOUR
left join INFOSCMDFOUR ipo on ipo.IDCMDFOUR=lpo.IDCMDFOUR
left join PAYS ppo on ppo.IDPAYS=ipo.FIDPAYS
left join EXP on exp.IDEXP = lexp.IDEXP
where isnull(fac.idtypefacture,1)=1 /* pour éviter les doublons des factures*/
GO

insert into versionbdd values ('2.2.5.0', getdate())
";

            // PAYS_ORIGIN is reached through ES, then the received line, its purchase order line
            // and INFOSCMDFOUR. A shipped line with no ES row therefore gets a null origin
            // country, and also a null EXPIRYDATE and SNBN.
            parseStringAndUpdate(stringSql);
        }
        #endregion
    }
}
