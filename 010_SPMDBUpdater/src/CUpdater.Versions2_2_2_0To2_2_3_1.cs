using System.Collections.Generic;
using System.Data.Sql;
using System.Data.SqlClient;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        /// <summary>
        /// In the NBDAY case the received test is checked first, so a line with qte 12 and 12
        /// received including discrepancies gives 10000 even when r.ok is 1. With r.ok not 1 and no
        /// daterappel, the date falls back to getdate, so NBDAY is 0. In VLGNCMDFOUR, a LGNESEL row
        /// whose discrepancy is null fails discrepancy=0, so it counts only in the including
        /// column. A line with no matching uompn row uses a factor of 1. PO_CLOSED is 1 only for
        /// idstatut above 34, so status 34 still counts as open.
        /// </summary>
        private void updateVersion2_2_3_1()
        {
            // This batch alters VLGNCMDFOUR before VREMINDER because VREMINDER reads the new
            // QTERECEIVED_include_DISCREPANCY column. CALCUL_BAROMETRE_STORE comes last because it
            // reads NBDAY and PO_CLOSED from VREMINDER. In VLGNCMDFOUR, QTERECEIVED sums only
            // LGNESEL rows with discrepancy=0, while the new column sums all of them. Example:
            // base quantities of 10 clean and 2 in discrepancy, with a uompn factor of 1, give
            // QTERECEIVED 10, the including column 12, and QTE_DISCREPANCY 2 in VREMINDER. In
            // VREMINDER, NBDAY is 10000 once the received quantity including discrepancies reaches
            // the ordered quantity, 9999 when the reminder is ok, and otherwise the days until the
            // reminder date. The barometer keeps only NBDAY below 10000 and purchase orders whose
            // status is not above 34. This means fully received lines and closed orders drop out
            // of the reception count. A line is now counted as in reception if it is physically
            // dated, partially received or physically received; before, only the date counted.
            string strExecute =
@"-- version  2.2.3.1
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
GO
ALTER     VIEW [dbo].[VLGNCMDFOUR]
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
ALTER view [dbo].[VREMINDER]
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
ALTER  PROC [dbo].[CALCUL_BAROMETRE_STORE]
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



insert into versionbdd values ('2.2.3.1', getdate())
";
            // The GO lines must stay on their own lines as batch separators, because SQL Server
            // requires ALTER VIEW and ALTER PROC to be the first statement of a batch. The
            // versionbdd row is the last statement, so the version is recorded after the other
            // batches in the script.
            this.parseStringAndUpdate(strExecute);
        }

        /// <summary>
        /// Calcul_Goods_Availability_Date_B now takes the order line as well and returns the
        /// earliest eligibility date for that pair of goods line and order line, or null when there
        /// is none. Calcul_Goods_Availability_Date_A returns the latest date among the goods lines
        /// of a purchase order line: the correction date when iddiscrepancy is above 0, otherwise
        /// the physical reception date, falling back to daterece. UPDATE_DATEELIGIBILITE inserts
        /// one row for each reserved lot of the order that has no eligibility row yet and whose
        /// lgne has discrepancy 0. The e.idlgne is null test means a second call inserts nothing
        /// for pairs already present, which keeps the unique constraint on ELIGIBILITE from being
        /// hit.
        /// </summary>
        private void updateVersion2_2_3_0()
        {
            // In STAT_DISPATCHING_DELAY, each nested level adds columns computed from the level
            // below. NBDAYS_BEFORE_DISPATCHING and NBHOURS_BEFORE_DISPATCHING are 0 when B returns
            // null. LEADTIME_AVAILABLE_TO_DISPATCH is 0 unless the parts became available before
            // the expected shipping date. In VPICKING_LIST, QTEBOOKEDTODELIVER now comes from the
            // RESESTOCK row and the line total moves to QTEBOOKEDTODELIVER_TOTAL. For example, a
            // line reserved as 6 and 4 on two lots gives two rows showing 6 and 4, each with a
            // total of 10. The grid rows for spread 2153 have no delete before them, so spread
            // 2153 must not exist yet.
            string strExecute = 
@"-- version  2.2.3.0
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
--go


-- La fonction pour calculer la disponibilité (ELIGIBILITE) des marchandises
-- JDOE_08JAN09 : utilisation de @idlgncmdclient lorsque la marchandise est un lot partagé pendant l'expédition
ALTER function [dbo].[Calcul_Goods_Availability_Date_B] (@idlgne int,@idlgncmdclient int)
returns datetime
begin
return (select top 1 dateeligibilite from eligibilite where idlgne=@idlgne and idlgncmdclient=@idlgncmdclient order by dateeligibilite asc)
/*
AVANT ELIGIBILITE
(select top 1 case when isnull(lgne.iddiscrepancy,0)>0 then datecorrection else isnull(datephysicallyreceived,daterece) end as GOODS_AVAILABILITY_DATE
from lgne 
left join rece on rece.idrece=lgne.idrece
left join discrepancy d on d.iddiscrepancy=lgne.iddiscrepancy and lgne.discrepancy=0
where lgne.idlgne=@idlgne
order by GOODS_AVAILABILITY_DATE desc)
*/
end
GO

-- La fonction pour calculer la disponibilité des marchandises
ALTER function [dbo].[Calcul_Goods_Availability_Date_A] (@idlgncmdfour int)
returns datetime
begin
/*
JDOE_08JAN09 :  Je ne sais pas pourquoi j'avais mis l'éligibilité....mais ici on meusure la RECEPTION PHYSIQUE !
return (select top 1 dateeligibilite from eligibilite left join lgne on lgne.idlgne=eligibilite.idlgne where lgne.idlgncmdfour=@idlgncmdfour order by dateeligibilite asc)
*/
return(select top 1 case when isnull(lgne.iddiscrepancy,0)>0 then datecorrection else isnull(datephysicallyreceived,daterece) end as GOODS_AVAILABILITY_DATE
from lgne 
left join rece on rece.idrece=lgne.idrece
left join discrepancy d on d.iddiscrepancy=lgne.iddiscrepancy and lgne.discrepancy=0
where lgne.idlgncmdfour=@idlgncmdfour
order by GOODS_AVAILABILITY_DATE desc)
end
GO

ALTER view [dbo].[STAT_DISPATCHING_DELAY]
as
--------------------------------------------------------------------
-- statistiques des temps de process au magasins
-- JDOE_28SEP09: correction du calcul du nombre de jours disponibles
-- JDOE_27OCT09: Prise en compte du délais total fc VENDOR et STOCK
-- JDOE_09NOV09 : idcriticite et typeorigine
-- JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
-- JDOE_07JAN10 : Correction de calcul sur le NBDAYS_BEFORE_DISPATCHING
-- JDOE_08JAN10 : Correction de calcul sur la fc Calcul_Goods_Availability_Date_B
--------------------------------------------------------------------

/*
select * from STAT_DISPATCHING_DELAY where idclient=8241 and DATE_REQ>='01-01-2009'
*/
select *,dbo.CALCUL_RETARD_MAGASIN(NBDAYS_BEFORE_DISPATCHING,PRIORITY_AUTHORIZED_LEADTIME,LEADTIME_AVAILABLE_TO_DISPATCH) as NBDAYS_OF_DELAY
from (select *
--,case when(REAL_CUMULATED_LEADTIME>REQ_EXPECTED_LEADTIME) then REAL_CUMULATED_LEADTIME-REQ_EXPECTED_LEADTIME else null end  as NBDAYS_OF_DELAY_CUMULATED
,case when PARTS_AVAILABLE_SINCE<REQ_EXPECTED_SHIPPING_DATE then dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,REQ_EXPECTED_SHIPPING_DATE) else 0 end  as LEADTIME_AVAILABLE_TO_DISPATCH
from (select *
--,datediff(day,CUST_ORDER_DATE,SHIPPING_DATE)as REAL_CUMULATED_LEADTIME
,dateadd(day,dbo.calcul_delais(REQ_EXPECTED_LEADTIME,typeorigine),CUST_ORDER_DATE) as REQ_EXPECTED_SHIPPING_DATE
,case when PARTS_AVAILABLE_SINCE is null then 0 else dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,SHIPPING_DATE )end as NBDAYS_BEFORE_DISPATCHING --JDOE_07JAN10
,case when PARTS_AVAILABLE_SINCE is null then 0 else datediff(hour,PARTS_AVAILABLE_SINCE,SHIPPING_DATE )end as NBHOURS_BEFORE_DISPATCHING --JDOE_07JAN10
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite
,cmd.idcriticite --JDOE_09OnV09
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
,isnull(EXCLUDE_PROCESSINGTIME_STAT,0) as EXCLUDE_PROCESSINGTIME_STAT--JDOE_10NOV09
,exp.DATEREADYTOSHIP /*JDOE_07JAN09*/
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
where l.selection=1
) as CALCUL1) as CALCUL2) as CALCUL3
GO

ALTER proc [dbo].[UPDATE_DATEELIGIBILITE]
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




create view [dbo].[VVENDORCERTIFICATION]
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

------------
insert into SPREAD (USETM, ISPROC, READONLY, FIXE, NEW, NOMVUE, NOMTABLE, NOM, IDSPREAD, ISOBJET, [USER] , [DATE] ) values (0, 0, 0, 0, 2153, 'VVENDORCERTIFICATION', 'INFOSFOUR', 'VVENDORCERTIFICATION', 2153, 0, -1 , getdate() )

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 1, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDTIERS', 0, 500, 'IDTIERS', 2153, '2153000', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDUSERAPPROVED', 0, 502, 'IDUSERAPPROVED', 2153, '2153002', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CODE', 0, 3, 'CODE', 2153, '2153003', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'NOM', 0, 4, 'NOM', 2153, '2153004', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'APPROVED', 0, 5, 'APPROVED', 2153, '2153005', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'USERAPPROVED', 0, 6, 'USERAPPROVED', 2153, '2153006', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'D', 'DATEAPPROVED', 0, 7, 'DATEAPPROVED', 2153, '2153007', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CERTIF_TYPE', 0, 8, 'CERTIF_TYPE', 2153, '2153008', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CERTIF_CODE', 0, 9, 'CERTIF_CODE', 2153, '2153009', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'CERTIF_ISSUE_DATE', 0, 10, 'CERTIF_ISSUE_DATE', 2153, '2153010', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'CERTIF_EXPIRY_DATE', 0, 11, 'CERTIF_EXPIRY_DATE', 2153, '2153011', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'COMMENT', 0, 12, 'COMMENT', 2153, '2153012', -1 , getdate() )
GO



-- Picking List
ALTER view [dbo].[VPICKING_LIST]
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

insert into versionbdd values ('2.2.3.0', getdate())
";
            // Because the batches run in order, the function signature change has to come before
            // the dispatching view, and the vendor view must follow the grid insert's target
            // objects.
            this.parseStringAndUpdate(strExecute);
        }

        /// <summary>
        /// This is the earliest of these steps. The later steps assume its columns are present.
        /// </summary>
        private void updateVersion2_2_2_0()
        {
            // The barometer returns three result sets, one each for reception, preparation and
            // expedition. Reception counts vreminder rows of the site with DATEPHYSICALLY set.
            // Preparation subtracts eligible lines from booked ones, so 8 booked with 3 eligible
            // reports 5 and 3. NBALERT counts orders whose expected shipping date has passed, and
            // NBAOG counts orders with idcriticite 4. Expedition counts shipments without a
            // SHIPDATE: rows with datereadytoship set go to NB_TO_PACK, and the rest go to
            // NB_DN_TO_EXPEDIATE. The two new infosfour columns are nullable, so existing rows
            // need no value.
            string strExecute = @"
        -- version  2.2.2.0
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
--go


alter  PROC [dbo].[CALCUL_BAROMETRE_STORE]
@idsite	INT
as 
BEGIN

/*
exec [CALCUL_BAROMETRE_STORE] 3
*/

-- RECEPTION
select isnull(COUNT(*),0) as NBITEMINRECEIVE
,isnull(sum(case when c.idcriticite=4 then 1 else 0 end),0) as NBITEMINRECEIVE_AOG
from vreminder r
left join CMDFOUR c on c.IDCMDFOUR=r.idcmdfour
where r.idsite=@idsite and r.DATEPHYSICALLY is not null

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

alter table infosfour add DATEAPPROVED DATETIME
go

alter table infosfour add IDUSERAPPROVED int references utilisateur(idutilisateur)
go

insert into versionbdd values ('2.2.2.0', getdate())
";
            // The version row is written at the end of the script, after the table changes.
            this.parseStringAndUpdate(strExecute);
        }
    }
}
