/*
 * Two upgrade steps of the partial CUpdater each build one T-SQL script as a verbatim string and
 * hand it to parseStringAndUpdate, which runs it against the database. updateVersion2_1_72_3
 * alters the quote-to-order rate procedures, the reminder view and procedure, the delay statistics
 * views and the shipping date view, and seeds the inspection checklists. updateVersion2_1_72_4
 * adds two functions that compute when goods became available and points the supplier and
 * dispatching delay views at them. Both scripts alter STAT_DISPATCHING_DELAY, so whichever runs
 * last sets that view. Each script ends by inserting its version number into versionbdd.
 */
using System.Linq;

using AMS_DBTools;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        /// <summary>
        /// Both new functions take one order line or one reception line and return the latest
        /// availability date among the matching lgne rows. A row with a discrepancy id above 0
        /// gives datecorrection. Any other row gives its physical receipt date, or the reception
        /// date when that is null. Top 1 with a descending sort keeps the latest date, and no
        /// matching row gives null. Example: one row received on the 3rd and another row whose
        /// discrepancy was corrected on the 9th returns the 9th. In STAT_SUPLIERS_DELAY a null
        /// result makes the lead time run to tomorrow, and a null date_po_sent gives a null lead
        /// time.
        /// </summary>
        private void updateVersion2_1_72_4()
        {           
            // The script is a verbatim string, so any double quote inside the SQL would have to be
            // doubled. The GO separators are not T-SQL; parseStringAndUpdate is expected to split
            // the text on them and send each batch on its own. Create function and alter view must
            // each be the first statement of a batch, which is why every object definition is
            // followed by GO.
            string requetes =
            @"
-- version  2.1.72.4
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 ELRIVIO)
--	begin
--		TODO
--	end
--go

-- La fonction pour calculer la disponibilité des marchandises
create function dbo.Calcul_Goods_Availability_Date_A (@idlgncmdfour int)
returns datetime
begin
return 
(select top 1 case when isnull(lgne.iddiscrepancy,0)>0 then datecorrection else isnull(datephysicallyreceived,daterece) end as GOODS_AVAILABILITY_DATE
from lgne 
left join rece on rece.idrece=lgne.idrece
left join discrepancy d on d.iddiscrepancy=lgne.iddiscrepancy and lgne.discrepancy=0
where lgne.idlgncmdfour=@idlgncmdfour
order by GOODS_AVAILABILITY_DATE desc)
end
GO
-- La fonction pour calculer la disponibilité des marchandises
create function dbo.Calcul_Goods_Availability_Date_B (@idlgne int)
returns datetime
begin
return 
(select top 1 case when isnull(lgne.iddiscrepancy,0)>0 then datecorrection else isnull(datephysicallyreceived,daterece) end as GOODS_AVAILABILITY_DATE
from lgne 
left join rece on rece.idrece=lgne.idrece
left join discrepancy d on d.iddiscrepancy=lgne.iddiscrepancy and lgne.discrepancy=0
where lgne.idlgne=@idlgne
order by GOODS_AVAILABILITY_DATE desc)
end
GO

ALTER view [dbo].[STAT_SUPLIERS_DELAY]
as
/*
select * from STAT_SUPLIERS_DELAY where idfour=3507 and DATE_PO>='01-01-2009'
*/
select CALCUL2.*,dbo.CALCUL_RETARD(REAL_RECORDED_LEADTIME,PO_EXPEXTED_LEADTIME) as NBDAYS_OF_DELAY
,d.id,d.DELAY_JUSTIFIED,d.COMMENT
from 
(select *,case when date_po_sent is null then null else dbo.DATEDIFF_NBJOURCALENDAIRE(date_po_sent,isnull(DATE_PHYSIC_RECEIPT,dateadd(dd,1,getdate()))) end as REAL_RECORDED_LEADTIME
from 
(select cmd.idsite,cmd.idcmdfour,cmd.idfour,l.idlgncmdfour,l.idlgncmdclient,l.rang,l.idref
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

--------------------------------------------------------------------
-- statistiques des temps de process au magasins
--------------------------------------------------------------------

ALTER view [dbo].[STAT_DISPATCHING_DELAY]
as
/*
select * from STAT_DISPATCHING_DELAY where idclient=8241 and DATE_REQ>='01-01-2009'
*/
select *,dbo.CALCUL_RETARD_MAGASIN(NBDAYS_BEFORE_DISPATCHING,PRIORITY_AUTHORIZED_LEADTIME,LEADTIME_AVAILABLE_TO_DISPATCH) as NBDAYS_OF_DELAY
from (select *
--,case when(REAL_CUMULATED_LEADTIME>REQ_EXPECTED_LEADTIME) then REAL_CUMULATED_LEADTIME-REQ_EXPECTED_LEADTIME else null end  as NBDAYS_OF_DELAY_CUMULATED
,case when PARTS_AVAILABLE_SINCE<REQ_EXPECTED_SHIPPING_DATE then dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,REQ_EXPECTED_SHIPPING_DATE) else null end  as LEADTIME_AVAILABLE_TO_DISPATCH
from (select *
--,datediff(day,CUST_ORDER_DATE,SHIPPING_DATE)as REAL_CUMULATED_LEADTIME
,dateadd(day,REQ_EXPECTED_LEADTIME,CUST_ORDER_DATE) as REQ_EXPECTED_SHIPPING_DATE
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite,l.idlgncmdclient,l.rang
,c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME
,cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE,p.libelle as PRIORITY,p.STORE_LEADTIME as PRIORITY_AUTHORIZED_LEADTIME
,PN,l.QTE AS QTY_ORDERED
,lgns.qte as QTY_SHIPPED
--,(select top 1 dateexp from lgnexpclient lgnexp left join exp on exp.idexp=lgnexp.idexp where lgnexp.idlgncmdclient=l.idlgncmdclient order by dateexp desc) as SHIPPING_DATE
/*,case when isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>=cmd.datecmd then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end as PARTS_AVAILABLE_SINCE*/
,dbo.Calcul_Goods_Availability_Date_B(lgne.idlgne)as PARTS_AVAILABLE_SINCE
,/*exp.dateexp*/exp.shipdate as SHIPPING_DATE
,dbo.DATEDIFF_NBJOUROUVRABLE(case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBDAYS_BEFORE_DISPATCHING
,datediff(hour,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBHOURS_BEFORE_DISPATCHING
--,datediff(minute,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBMINUTES_BEFORE_DISPATCHING
,delais as REQ_EXPECTED_LEADTIME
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
) as CALCUL1) as CALCUL2) as CALCUL3
GO


insert into versionbdd values ('2.1.72.4', getdate())
";
            // The two functions are created before the views that call them, because SQL Server
            // rejects a view definition that names a function that does not exist. Create function
            // raises an error when the function already exists, so these first two batches only
            // succeed on a database where neither function is present yet.
            parseStringAndUpdate(requetes);        
        }
        private void updateVersion2_1_72_3()
        {           
            // VREMINDER orders reminders through NBDAY: 10000 for a fully received line, 9999 for
            // one marked ok, and otherwise the days from today to the reminder date.
            // UPDATE_REMINDER acts only while the order status is 33 or 34. It adds one reminder
            // for each selected line that has none, dated one working day before dateclot plus
            // delais, and it no longer deletes reminders. VEXP_SHIPDATE takes datecollectedbyfa
            // first, then dateshipped, then datehanddelivered. The checklist seed runs only when
            // inspectione is empty. It clears both result tables, then inserts items 1 to 11 into
            // inspectione and items 12 to 22 into inspections.
            string requetes =
            @"
-- version  2.1.72.3
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 ELRIVIO)
--	begin
--		TODO
--	end
--go

---------------------------------------------
--       TAUX DE TRANSFORMATION(QTN->REQ) PAR OPERATEUR (QTN)
---------------------------------------------
alter proc [dbo].[STAT_QTNTOREQ_RATE_PAROPERATEUR]
@annee INT
, @site INT
as
begin

INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select MOIS,OPERATEUR
,100*count(distinct case when idcmdclient is null then null else iddevisclient end)/count(distinct iddevisclient) as NB
from (
select month(datedevis) as MOIS
,d.operateur
,d.iddevisclient,c.idcmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
left join cmdclient c on c.idcmdclient=lc.idcmdclient
where /*ld.selection=1 and */year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
group by month(datedevis),d.operateur,d.iddevisclient,c.idcmdclient
)as CALCUL1
group by MOIS,OPERATEUR

print 'Calcul du pourcentage total'--MOIS=13
INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS 
select 13,OPERATEUR
,100*count(distinct case when idcmdclient is null then null else iddevisclient end)/count(distinct iddevisclient) as NB
from (
select d.operateur
,d.iddevisclient,c.idcmdclient
from lgndevisclient ld
left join devisclient d on d.iddevisclient=ld.iddevisclient
left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient
left join cmdclient c on c.idcmdclient=lc.idcmdclient
where /*ld.selection=1 and*/ year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4
group by d.operateur,d.iddevisclient,c.idcmdclient
)as CALCUL1
group by OPERATEUR
end
GO



---------------------------------------------
--       TAUX DE TRANSFORMATION(QTN->REQ) PAR CLIENT
---------------------------------------------
alter proc [dbo].[STAT_QTNTOREQ_RATE_PARCUSTOMER]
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


ALTER view [dbo].[VREMINDER]
as
select l.idref, po.idsite, po.idcmdfour, po.idfour, ref.PN, d.libelle as description, l.qte, l.qtereceived, uom.libelle as uom, cond.libelle as cond
, l.delais, dateadd(day, l.delais, isnull(po.dateclot,getdate())) as daterece
, r.*
, po.datecmd, po.numdoc, po.reffour
,case when  l.qtereceived>=l.qte then 10000 else case when r.ok=1 then 9999 else datediff(day,dbo.getdatepure(getdate()),dbo.getdatepure(isnull(r.daterappel,getdate()))) end end as NBDAY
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

ALTER proc [dbo].[UPDATE_REMINDER]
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




--------------------------------------------------------------------
-- statistiques des temps de process au magasins
--------------------------------------------------------------------

ALTER view [dbo].[STAT_DISPATCHING_DELAY]
as
/*
select * from STAT_DISPATCHING_DELAY where idclient=8241 and DATE_REQ>='01-01-2009'
*/
select *,dbo.CALCUL_RETARD_MAGASIN(NBDAYS_BEFORE_DISPATCHING,PRIORITY_AUTHORIZED_LEADTIME,LEADTIME_AVAILABLE_TO_DISPATCH) as NBDAYS_OF_DELAY
from (select *
--,case when(REAL_CUMULATED_LEADTIME>REQ_EXPECTED_LEADTIME) then REAL_CUMULATED_LEADTIME-REQ_EXPECTED_LEADTIME else null end  as NBDAYS_OF_DELAY_CUMULATED
,case when PARTS_AVAILABLE_SINCE<REQ_EXPECTED_SHIPPING_DATE then dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,REQ_EXPECTED_SHIPPING_DATE) else null end  as LEADTIME_AVAILABLE_TO_DISPATCH
from (select *
--,datediff(day,CUST_ORDER_DATE,SHIPPING_DATE)as REAL_CUMULATED_LEADTIME
,dateadd(day,REQ_EXPECTED_LEADTIME,CUST_ORDER_DATE) as REQ_EXPECTED_SHIPPING_DATE
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite,l.idlgncmdclient,l.rang
,c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME
,cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE,p.libelle as PRIORITY,p.STORE_LEADTIME as PRIORITY_AUTHORIZED_LEADTIME
,PN,l.QTE AS QTY_ORDERED
,lgns.qte as QTY_SHIPPED
--,(select top 1 dateexp from lgnexpclient lgnexp left join exp on exp.idexp=lgnexp.idexp where lgnexp.idlgncmdclient=l.idlgncmdclient order by dateexp desc) as SHIPPING_DATE
,case when isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>=cmd.datecmd then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end as PARTS_AVAILABLE_SINCE
,/*exp.dateexp*/exp.shipdate as SHIPPING_DATE
,dbo.DATEDIFF_NBJOUROUVRABLE(case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBDAYS_BEFORE_DISPATCHING
,datediff(hour,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBHOURS_BEFORE_DISPATCHING
--,datediff(minute,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBMINUTES_BEFORE_DISPATCHING
,delais as REQ_EXPECTED_LEADTIME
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
) as CALCUL1) as CALCUL2) as CALCUL3
GO

ALTER view [dbo].[STAT_TOTAL_DELAY]
as
/*
select * from STAT_TOTAL_DELAY where idclient=8241 and DATE_REQ>='01-01-2009'
*/

select *,dbo.CALCUL_RETARD(REAL_RECORDED_LEADTIME,REQ_EXPECTED_LEADTIME) as NBDAYS_OF_DELAY
from(select *,dbo.DATEDIFF_NBJOURCALENDAIRE(CUST_ORDER_DATE,LATEST_SHIPPING_DATE)as REAL_RECORDED_LEADTIME 
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite,l.idlgncmdclient,l.rang
,c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME
,cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE
,(select top 1 dateenvoi from infosenvoicmdclient where idcmdclient=cmd.idcmdclient order by dateenvoi desc) as LATEST_ORDER_ACK_SENT_ON
,p.libelle as PRIORITY/*,p.bornemax as PRIORITY_AUTHORIZED_LEADTIME*/
,PN,l.QTE AS QTY
,cast(QTEDELIVERED as decimal(18,2)) as QTY_SHIPPED
,(select top 1 shipdate from lgnexpclient lgnexp left join vexp_shipdate exp on exp.idexp=lgnexp.idexp where lgnexp.idlgncmdclient=l.idlgncmdclient order by shipdate desc) as LATEST_SHIPPING_DATE
,(select count(distinct idexp) from lgnexpclient lgnexp where lgnexp.idlgncmdclient=l.idlgncmdclient) as NB_OF_SHIPPING
,delais as REQ_EXPECTED_LEADTIME
from cmdclient cmd
left join tiers as c on c.idtiers=cmd.idclient
left join criticite p on p.idcriticite=cmd.idcriticite
left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient
) as CALCUL1) as CALCUL2
GO

ALTER view [dbo].[VEXP_SHIPDATE]
as
select *,case when datecollectedbyfa is null then case when dateshipped is null then datehanddelivered else dateshipped end else datecollectedbyfa end as SHIPDATE from exp
GO



if (select count(*) from inspectione) = 0
begin
delete from resultatinspectione
delete from resultatinspections 
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 1,'Check Material for any obvious physical damage – ANY DAMAGE FOUND?',0,null,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 2,'Check that all appropriate plugs and caps are installed.  Warning: Do not use tape to cover electrical connectors or fluid fittings / openings - PLUGS / CAPS INSTALLED ?',1,null,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 3,'Check *Part No on part and/or on label match with Altetra Purchase Order (PO).  Note: -*Part No includes, Serial No (if applicable), Dash No, Letters No, Model No - MATCHING ?',1,null,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 4,'Check that part is individually identified - IDENTIFIED ?',0,1,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 5,'Check that quantity shipped, condition, cure date, batch No, lot No match with Vendors paperwork - MATCHING ?',1,null,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 6,'If an Alternate Part No is supplied, Check that ALL parties have agreed.  Note: Proof of Interchangeability / FAA-PMA Approval is required with ALL Alternate parts supplied - ALL PARTIES AGREED ?',1,null,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 7,'Check that part has got the original Vendors Certificate properly completed & signed ? VENDORS CERTIFICATE COMPLETED / SIGNED ?',1,null,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 8,'Fastener, have you carried out a general comparative visual inspection for workmanship ?',1,null,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 9,'Fastener, please confirm that individual Certification & Test Reports are on record and available upon request ?',1,null,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 10,'Check for obvious fraudulent or altered packaging, data plates, surfaces, etc - ANY FOUND ?',0,null,0,getdate(),1
 insert inspectione ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 11,'IMPORTANT NOTE: -Unapproved parts will be reported in accordance with FAA Advisory Circular AC 21-29',1,null,0,getdate(),1

 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 12,'Check part for any obvious physical damage – ANY DAMAGE FOUND?',0,0,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 13,'Verify that all appropriate plugs and caps are installed.Warning: Do not use tape to cover electrical connectors or fluid fittings / openings.',1,0,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 14,'Check *Part N° on part or on label match with Altetra’s paperwork.Note: *Part N° includes, Serial N° (if applicable), Dash N°, Letters N°, Model N°.',1,0,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 15,'Quantity shipped, condition, cure date, batch/lot n° match Altetra’s paperwork',1,0,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 16,'Part N°, on part or on label, meet the Clients requirements (as per contract)',1,0,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 17,'If an Alternate Part N° is supplied, check that both parties have agreed',1,0,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 18,'Part is individually identified',0,1,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 19,'Verify that the Packing Slip(s) contains all information required by the Client',1,0,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 20,'Packaging complies with applicable ATA-300 specifications or equivalent',1,0,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 21,'Verify if any applicable Airworthiness Directives exist for the Rotables and safety Equipment listed above (as per PR.04.05:Airworthiness Directives)',0,1,0,getdate(),1
 insert inspections ( IDINSPECTION,LIBELLE,VALEURDEF,NEUTRE,[USER],DATE,ACTIF )  select 22,'Verify Shipping Invoice Address, Value and Currency comply with Customer contract',1,0,0,getdate(),1
end

insert into versionbdd values ('2.1.72.3', getdate())
";
            // The versionbdd row is inserted last, so this version is only recorded once the
            // batches before it have run.
            parseStringAndUpdate(requetes);        
        }
    }
}
