/*
 * Holds the database migration step for version 2.1.73.11. Its one method builds a T-SQL script as
 * a verbatim string and hands it to parseStringAndUpdate. The script splits the criticite
 * lead-time total into separate vendor and stock totals and adds two helper functions that the
 * rewritten statistics views then call. It also creates two certificate-link tables with their
 * spread grid definitions, adds a foreign key on REF.iduombase, and exposes a stock certificate
 * line in the availability views. Its statements depend on each other in the order written, and
 * the last one records the version in versionbdd.
 */
using AMS_DBTools;


namespace SPM_DBUpdater
{
    public partial class CUpdater
    {

        #region version 2.1.73.11
        /// <summary>
        /// ALTER VIEW and ALTER TABLE need their objects to exist already, so this step can run
        /// only on a database at the earlier version. Inside the script the trigger is recreated
        /// before the four criticite updates, so those updates fire it and fill the new totals. For
        /// example, idcriticite 1 gets vendor 2+4+4=10 and stock 2+4=6, idcriticite 2 gets 7 and 4,
        /// idcriticite 3 gets 4 and 2, and idcriticite 4 gets 0 and 0. CALCUL_DELAIS and
        /// CALCUL_RETARD2 are created before the views that call them.
        /// </summary>
        private void updateVersion2_1_73_11()
        {
            // CALCUL_DELAIS changes a delay only when it is 0 on a stock line (typeorigine 1),
            // turning it into 2. CALCUL_RETARD2 returns null when either input is null or when the
            // observed days do not exceed that allowance; otherwise it returns the excess, so an
            // on-time line gives null and not 0. Example: on a stock line, observed 5 against
            // allowed 0, which becomes 2, gives 3, while observed 2 gives null.
            // STAT_REQ_LEADTIME_EVALUATION sets the priority total, chosen by typeorigine, plus
            // isnull(PO lead time,0) against the REQ lead time. A vendor line at priority 1 (10)
            // with PO 5 against REQ 12 therefore gives 3.
            string sql = @"-- version  2.1.73.11
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
--go


-- ****************************************************
-- ****************************************************
-- MISE AU POINT DES STATISTIQUES LEADTIME PERFORMANCES
-- ****************************************************
-- ****************************************************


---------------------------------------------------------------
-- Une nouvelle table pour savoir quel est l'origine des pièces
---------------------------------------------------------------
create table dbo.LGNCMDCLIENT_TYPEORIGINE
(
ID int not null primary key
, LIBELLE varchar(1000)
)
go
insert into LGNCMDCLIENT_TYPEORIGINE values(0,'UNKNOWN')
insert into LGNCMDCLIENT_TYPEORIGINE values(1,'STOCK')
insert into LGNCMDCLIENT_TYPEORIGINE values(2,'VENDOR')
insert into LGNCMDCLIENT_TYPEORIGINE values(3,'INTERSITE-STOCK')
insert into LGNCMDCLIENT_TYPEORIGINE values(4,'INTERSITE-VENDOR')
GO



---------------------------------------------------------------
-- le niveaux de priorité (table CRITICITE) dispose maintenant d'un délais TOTAL_VENDOR et d'un pour le stock (TOTAL_STOCK)
---------------------------------------------------------------
alter table criticite drop column TOTAL_LEADTIME
DROP TRIGGER dbo.criticite_CALCUL_TOTAL_LEADTIME
GO
alter table criticite add TOTAL_VENDOR_LEADTIME int ,TOTAL_STOCK_LEADTIME int
GO
CREATE TRIGGER dbo.criticite_CALCUL_TOTAL_LEADTIME
ON dbo.criticite
FOR INSERT,UPDATE
AS
if update(SALES_LEADTIME) or update(PURCHASE_LEADTIME) or update(STORE_LEADTIME)
BEGIN
	update criticite set criticite.TOTAL_VENDOR_LEADTIME= criticite.SALES_LEADTIME+criticite.PURCHASE_LEADTIME+criticite.STORE_LEADTIME from inserted where criticite.idcriticite=inserted.idcriticite
	update criticite set criticite.TOTAL_STOCK_LEADTIME= criticite.SALES_LEADTIME+criticite.STORE_LEADTIME from inserted where criticite.idcriticite=inserted.idcriticite
END
GO 
update criticite set SALES_LEADTIME=2,PURCHASE_LEADTIME=4,STORE_LEADTIME=4 where idcriticite=1
update criticite set SALES_LEADTIME=1,PURCHASE_LEADTIME=3,STORE_LEADTIME=3 where idcriticite=2
update criticite set SALES_LEADTIME=0,PURCHASE_LEADTIME=2,STORE_LEADTIME=2 where idcriticite=3
update criticite set SALES_LEADTIME=0,PURCHASE_LEADTIME=0,STORE_LEADTIME=0 where idcriticite=4
GO



create function [dbo].[CALCUL_DELAIS] (@delaiscommande int,@typeorigine int)  
/*Si le typeorigine=1 (STOCK) un délais REQ de 0 accepte 2 jours de retard*/
returns integer
BEGIN 
if @typeorigine=1  and @delaiscommande=0 set @delaiscommande=2
return @delaiscommande
END
GO

CREATE function [dbo].[CALCUL_RETARD2] (@nbjourconstate int,@nbjourautorise int,@typeorigine int)  
/*Si le typeorigine=1 (STOCK) un délais REQ de 0 accepte 2 jours de retard*/
returns integer
BEGIN 
if @nbjourconstate is null return null
if @nbjourautorise is null return null
set @nbjourautorise=dbo.calcul_delais(@nbjourautorise,@typeorigine)
if @nbjourconstate>@nbjourautorise return @nbjourconstate-@nbjourautorise
return null
END
GO




ALTER view [dbo].[STAT_REQ_LEADTIME_EVALUATION]
as
--DEV_27OCT09 : Prise en compte du délais total fc VENDOR et STOCK
/*
select * from STAT_REQ_LEADTIME_EVALUATION where idclient=8241 and DATE_REQ>='01-01-2009'
*/
select *,dbo.CALCUL_RETARD2(isnull(PO_EXPECTED_LEADTIME,0)+PRIORITY_AUTHORIZED_LEADTIME,REQ_EXPECTED_LEADTIME,typeorigine) as NBDAYS_OF_DELAY
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite,l.idlgncmdclient,l.rang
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
from cmdclient cmd
left join tiers as c on c.idtiers=cmd.idclient
left join criticite p on p.idcriticite=cmd.idcriticite
left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient
left join vlgncmdfour lpo on lpo.idlgncmdclient=l.idlgncmdclient
--left join LGNCMDCLIENT_TYPEORIGINE o on o.id=l.typeorigine
where l.selection=1
) as CALCUL1
GO

--------------------------------------------------------------------
-- statistiques des temps de process des achats
--------------------------------------------------------------------
ALTER view [dbo].[STAT_PURCHASE_DELAY]
as
/*
select * from STAT_PURCHASE_DELAY where DATE_REQ>='01-01-2009'
select * from STAT_PURCHASE_DELAY where DATE_REQ>='01-01-2009' and idclient=6734
select * from STAT_PURCHASE_DELAY where DATE_REQ>='01-01-2009' and idclient=6734 and nbdays_of_delay>0
*/

select *,dbo.CALCUL_RETARD(REAL_RECORDED_LEADTIME,PRIORITY_AUTHORIZED_LEADTIME) as NBDAYS_OF_DELAY
from (
select cmd.idcmdclient,cmd.idclient,cmd.idsite,l.idlgncmdclient,l.rang
,c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME
,cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE
,p.libelle as PRIORITY,p.PURCHASE_LEADTIME as PRIORITY_AUTHORIZED_LEADTIME
,PN,l.QTE AS QTY
,l.delais as REQ_EXPECTED_LEADTIME
,po.numdoc as [PO#],po.datecmd as DATE_PO,po.dateclot as DATE_PO_SENT
,case when cmd.datecmd<po.dateclot then [dbo].[DATEDIFF_NBJOUROUVRABLE](cmd.datecmd,po.dateclot) else null end as REAL_RECORDED_LEADTIME
from cmdclient cmd
left join tiers as c on c.idtiers=cmd.idclient
left join criticite p on p.idcriticite=cmd.idcriticite
left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient
left join lgncmdfour lpo on lpo.idlgncmdclient=l.idlgncmdclient
left join cmdfour po on po.idcmdfour=lpo.idcmdfour
where l.selection=1 and po.idcmdfour is not null
) as CALCUL1
GO

ALTER view [dbo].[STAT_DISPATCHING_DELAY]
as
--------------------------------------------------------------------
-- statistiques des temps de process au magasins
-- DEV_28SEP09: correction du calcul du nombre de jours disponibles
-- DEV_27OCT09: Prise en compte du délais total fc VENDOR et STOCK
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
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite,l.idlgncmdclient,l.rang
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

ALTER view [dbo].[STAT_TOTAL_DELAY]
as
/*
select * from STAT_TOTAL_DELAY where idclient=8241 and DATE_REQ>='01-01-2009'
*/

select *,dbo.CALCUL_RETARD2(REAL_RECORDED_LEADTIME,REQ_EXPECTED_LEADTIME,typeorigine) as NBDAYS_OF_DELAY
from(select *,dbo.DATEDIFF_NBJOURCALENDAIRE(CUST_ORDER_DATE,LATEST_SHIPPING_DATE)as REAL_RECORDED_LEADTIME 
from(select cmd.idcmdclient,cmd.idclient,cmd.idsite,l.idlgncmdclient,l.rang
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
from cmdclient cmd
left join tiers as c on c.idtiers=cmd.idclient
left join criticite p on p.idcriticite=cmd.idcriticite
left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient
where l.selection=1
) as CALCUL1) as CALCUL2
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


create table dbo.CERTIF_LGNDEVISCLIENT
(
ID int not null identity(1,1) primary key
, IDDOCPARENT int references lgndevisclient(idlgndevisclient) on delete cascade
, IDCERTIF int references certification(idcertification)
, IDTIERS_FOUR int references tiers(idtiers)
, IDTRACE int references trace(idtrace)
, TRACKINGNUMBER varchar(1000)
, DATECERTIF datetime
, FICHIER varchar(1000)
, [USER] int
, [DATE] datetime
)
go


---------------------------------------
-- 
---------------------------------------
-- Delete :
delete from prefspread where idspread = 2141
delete from spreadcolonne where idspread = 2141
delete from spread where idspread = 2141

-- Insert :
insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 0, 0, '', 'CERTIF_LGNDEVISCLIENT', 1, 'CERTIF_LGNDEVISCLIENT', 2141, -1 , getdate() )

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 1, 0, 0, 0, 1, 'R', 0, 100, 'T', 'ID', 0, 500, 'ID', 2141, '2141000', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 1, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDDOCPARENT', 0, 501, 'IDDOCPARENT', 2141, '2141001', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDCERTIF', 0, 502, 'IDCERTIF', 2141, '2141002', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDTIERS_FOUR', 0, 503, 'IDTIERS_FOUR', 2141, '2141003', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDTRACE', 0, 504, 'IDTRACE', 2141, '2141004', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'TRACKINGNUMBER', 0, 5, 'TRACKINGNUMBER', 2141, '2141005', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'DATECERTIF', 0, 6, 'DATECERTIF', 2141, '2141006', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'FICHIER', 0, 7, 'FICHIER', 2141, '2141007', -1 , getdate() )
go


create table dbo.CERTIF_LGNCMDCLIENT
(
ID int not null identity(1,1) primary key
, IDDOCPARENT int references lgncmdclient(idlgncmdclient) on delete cascade
, IDCERTIF int references certification(idcertification)
, IDTIERS_FOUR int references tiers(idtiers)
, IDTRACE int references trace(idtrace)
, TRACKINGNUMBER varchar(1000)
, DATECERTIF datetime
, FICHIER varchar(1000)
, [USER] int
, [DATE] datetime
)
go

---------------------------------------
-- 
---------------------------------------
-- Delete :
delete from prefspread where idspread = 2142
delete from spreadcolonne where idspread = 2142
delete from spread where idspread = 2142

-- Insert :
insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 0, 0, '', 'CERTIF_LGNCMDCLIENT', 1, 'CERTIF_LGNCMDCLIENT', 2142, -1 , getdate() )

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 1, 0, 0, 0, 1, 'R', 0, 100, 'T', 'ID', 0, 500, 'ID', 2142, '2142000', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 1, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDDOCPARENT', 0, 501, 'IDDOCPARENT', 2142, '2142001', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDCERTIF', 0, 502, 'IDCERTIF', 2142, '2142002', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDTIERS_FOUR', 0, 503, 'IDTIERS_FOUR', 2142, '2142003', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDTRACE', 0, 504, 'IDTRACE', 2142, '2142004', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'TRACKINGNUMBER', 0, 5, 'TRACKINGNUMBER', 2142, '2142005', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'DATECERTIF', 0, 6, 'DATECERTIF', 2142, '2142006', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'FICHIER', 0, 7, 'FICHIER', 2142, '2142007', -1 , getdate() )
go

update spread set readonly = 0 where idspread = 2110
go



-- DEV_02OCT09: Protection pour éviter des IDUOM=0 dans la table REF
update ref set iduombase=1 where iduombase=0
GO
alter table ref add constraint [FK_REF_IDUOM__UOM_IDUOM]
foreign key (iduombase) references uom(iduom)
GO



ALTER VIEW [dbo].[QTEDISPOPARDEFAUTAVECPRIXPARUOM]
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

ALTER VIEW [dbo].[LIGNEDISPOPARDEFAUTPARUOM]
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

insert into versionbdd values ('2.1.73.11', getdate())
";
            // The whole script travels as one string. Its GO lines are batch separators read by
            // client tools, not T-SQL, and each CREATE FUNCTION, TRIGGER or VIEW must open its own
            // batch, so the text can only run batch by batch. Rows with iduombase 0 are set to 1
            // before the foreign key is added, because adding it checks existing rows by default.
            // Spread ids 2141 and 2142 are deleted from prefspread, spreadcolonne and spread
            // before being inserted again. IDLGNECERTIF is 0 when no stock line with that depot,
            // ref, cond and uom has a certif_lgne row. QTEDISPOPARDEFAUTAVECPRIXPARUOM is altered
            // first, so LIGNEDISPOPARDEFAUTPARUOM can select that column.
            parseStringAndUpdate(sql);
        }
        #endregion


    }
}
