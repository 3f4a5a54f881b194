/*
 * Applies one database upgrade step by handing a single SQL script to parseStringAndUpdate. The
 * script first fills null prixcat.dateprix values and then makes that column not null. It
 * redefines the quote and order statistics procedures so that an @Operateur flag chooses between
 * devisclient.operateur and the VUSER_LIST label for idopstatut. It adds a nullable bit column to
 * tiers, which the delay views expose as 0 when null and the per-customer and per-supplier
 * procedures filter on. STAT_SALES_ANALYSIS empties TEMPO_NBPARCORMERCIALPARMOIS, runs one fill
 * procedure chosen by @decoupage and @Content, then pivots the rows into month columns.
 */
namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        #region Mise en place base de données BETA

        void updateVersion2_1_73_16()
        {
            // The order of the batches matters: the update of prixcat must run before the alter
            // column to not null, because the alter fails while any dateprix is still null.
            string query = @"-- version  2.1.73.16
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
--go

update prixcat set dateprix = '01-11-2006' where dateprix is null
go

alter table prixcat alter column dateprix datetime not null
go

---------------------------------------------
--       NB QUOTE PAR OPERATEUR
---------------------------------------------
ALTER proc [dbo].[STAT_QTN_PAROPERATEUR]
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


---------------------------------------------
--       NB ITEM QUOTE PAR OPERATEUR
---------------------------------------------
ALTER proc [dbo].[STAT_QTN_ITEMSPAROPERATEUR]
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


ALTER function [dbo].[GET_OPERATEUR_FROM_IDCMDCLIENT] (@idcmdclient as int,@operateur as int)
returns varchar(1000)
as
begin
	return(select top 1 case when @Operateur=0 then operateur else isnull(u.libelle,'') end as OPERATEUR
	from lgncmdclient lc
	left join lgndevisclient ld on ld.idlgndevisclient=lc.idlgndevisclient
	left join devisclient d on d.iddevisclient=ld.iddevisclient
	left join VUSER_LIST u on u.id=d.idopstatut-- JDOE_09NOV09
	where lc.idcmdclient=@idcmdclient and (not ld.iddevisclient is null))
end
GO

---------------------------------------------
--       NB REQ PAR OPERATEUR (QTN)
---------------------------------------------
ALTER proc [dbo].[STAT_REQ_PAROPERATEUR]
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


---------------------------------------------
--       NB ITEM REQ PAR OPERATEUR (QTN)
---------------------------------------------
ALTER proc [dbo].[STAT_REQ_ITEMSPAROPERATEUR]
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

---------------------------------------------
--       TAUX DE TRANSFORMATION(QTN->REQ) PAR OPERATEUR (QTN)
---------------------------------------------
ALTER proc [dbo].[STAT_QTNTOREQ_RATE_PAROPERATEUR]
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



---------------------------------------------
--       TAUX DE TRANSFORMATION DES ITEMS (QTN->REQ) PAR OPERATEUR (QTN)
---------------------------------------------
ALTER proc [dbo].[STAT_QTNTOREQ_ITEMRATE_PAROPERATEUR]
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



ALTER proc [dbo].[STAT_SALES_ANALYSIS]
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

alter table tiers add EXCLUDE_PROCESSINGTIME_STAT BIT
go

ALTER view [dbo].[VTIERS] as 
select idtiers,iddevise,iddelaispaiement,idmodepaiement,code,nom,commentaire,[user],date,code + ' - ' + nom as codename from tiers
GO


ALTER view [dbo].[STAT_REQ_LEADTIME_EVALUATION]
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

ALTER proc [dbo].[STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER]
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


-- statistiques de création des commandes par le service commerciale
--------------------------------------------------------------------
ALTER view [dbo].[STAT_SALES_DELAY]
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


ALTER proc [dbo].[STAT_SALES_DELAY_PER_CUSTOMER]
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



--------------------------------------------------------------------
-- statistiques des temps de process des achats
--------------------------------------------------------------------
ALTER view [dbo].[STAT_PURCHASE_DELAY]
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

ALTER proc [dbo].[STAT_PURCHASE_DELAY_PER_CUSTOMER]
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

ALTER view [dbo].[STAT_SUPLIERS_DELAY]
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




ALTER proc [dbo].[STAT_delay_per_supliers]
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



ALTER view [dbo].[STAT_DISPATCHING_DELAY]
as
--------------------------------------------------------------------
-- statistiques des temps de process au magasins
-- JDOE_28SEP09: correction du calcul du nombre de jours disponibles
-- JDOE_27OCT09: Prise en compte du délais total fc VENDOR et STOCK
-- JDOE_09NOV09 : idcriticite et typeorigine
-- JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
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
,dbo.Calcul_Goods_Availability_Date_B(lgne.idlgne)as PARTS_AVAILABLE_SINCE
,/*exp.dateexp*/exp.shipdate as SHIPPING_DATE
,dbo.DATEDIFF_NBJOUROUVRABLE(case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBDAYS_BEFORE_DISPATCHING
,datediff(hour,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBHOURS_BEFORE_DISPATCHING
--,datediff(minute,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBMINUTES_BEFORE_DISPATCHING
,delais as REQ_EXPECTED_LEADTIME
,isnull(EXCLUDE_PROCESSINGTIME_STAT,0) as EXCLUDE_PROCESSINGTIME_STAT--JDOE_10NOV09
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


ALTER proc [dbo].[STAT_DISPATCHING_DELAY_PER_CUSTOMER]
-- JDOE_09NOV09 : idcriticite et typeorigine
-- JDOE_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT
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
,sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED 
,cast(100.0*sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end)/count(*) as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED
from STAT_DISPATCHING_DELAY
where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite 
and (@idcriticite=0 or idcriticite=@idcriticite) and (@typeorigine=0 or typeorigine=@typeorigine)--JDOE_09NOV09
and EXCLUDE_PROCESSINGTIME_STAT=0--JDOE_10NOV09
group by idclient,customer_code,customer_name
order by NB_CMD_REQ desc
GO



ALTER view [dbo].[STAT_TOTAL_DELAY]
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


ALTER proc [dbo].[STAT_TOTAL_DELAY_PER_CUSTOMER]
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

ALTER view [dbo].[STAT_DELAY_SYNOPTIC]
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



ALTER proc [dbo].[STAT_DELAY_SYNOPTIC_PER_CUSTOMER]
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

update spreadcolonne set idspread = null where idcolonne in (56025, 56026, 56027, 56028)
delete from prefspread where idutilisateur > 95 and idcolonne in (select s.idcolonne from spread left join spreadcolonne s on s.idspread = spread.idspread where not spread.new is null)
go

insert into versionbdd values ('2.1.73.16', getdate())
";
            // The whole script is handed over as one string, so the go separators inside it must
            // stay on their own lines.
            parseStringAndUpdate(query);
        }
        #endregion
    }

}
