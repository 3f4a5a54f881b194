using System.Linq;
using AMS_DBTools;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        /// <summary>
        /// Batch order inside the script matters. The six get_order_* functions are created before
        /// VPN_HISTORY is altered, because that view calls four of them. VLIST_DEVISCLIENT is
        /// created before the spread 2107 rows that name it. FILTREGRID is created before
        /// FILTREGRIDCOLUMN, whose foreign key references it. The id functions pick the order
        /// column by idtypee or idtypes. The lgne variants also return null when the line's own
        /// order-line id is not above zero. For example, an lgne with idtypee=1 and idlgncmdfour=0
        /// gets null, so a line added to a rece outside its order shows no order.
        /// </summary>
        private void updateVersion2_1_69_0()
        {
            // In CALCULSTATISTIQUES, @site=0 means every site. Each monthly temp table is
            // left-joined onto mois, so a month with no rows reports zeros. In STAT_REAPPRO,
            // QTEACOMMANDER takes the larger of two needs. Take QTESORTIE=10, ratio 1.5,
            // QTESTOCKDISPO=4 and QTECOMMANDEDISPO=2: the period need is 15-6=9. With
            // qtereappro=5, the restock need is 5-6=-1. Since 9 > -1, the result is cast(9+.5 as
            // int)=9. The row is kept because 9>0 and NBCOMMANDES>0, or it would also be kept if
            // qtestock<qtemin.
            string sQuery = @"
-- version  2.1.69.0
--if ((select valeur from const where nom = 'spm_distribution') = 1 ALPHA ou 2 BETA)
--	begin
--		insert into exclusivite_client select c.idtiers, s.idtiers from infosclient c
--		cross join infossite s
--	end
--go

--PAUL_23APR09 : correction du calcul des PO
--PAUL_02JUN09 : correction du calcul des DN
ALTER   PROC [dbo].[CALCULSTATISTIQUES]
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
from mois
left join #QTN on #QTN.MOIS=idmois
left join #REQ on #REQ.MOIS=idmois
left join #PO on #PO.MOIS=idmois
left join #RF on #RF.MOIS=idmois
left join #NBDISOPEN on #NBDISOPEN.MOIS=idmois
left join #DN on #DN.MOIS=idmois
order by MOIS

END
GO

create view [dbo].[VLIST_DEVISCLIENT]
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
go

-- calcul pour la liste pour SPM WEB
ALTER view [dbo].[VLIST_AVAILABLE_PN]
as
select r.pn, min(d.libelle) as description, isnull(sum(qtedispouombase),0) as qte, min(uom.libelle) as uom, min(cond.libelle) as condition
from ref r
left join uom on uom.iduom = r.iduombase
left join description d on d.iddescription = r.iddescription
left join lgnedispoonly l on l.idref = r.idref
left join cond on cond.idcond = l.idcond
group by r.pn
GO

update spreadcolonne set header = 'Header_IN' where idcolonne = 2105016
go


--PAUL_05MAY09: Vendor and Manufaturer Filter

ALTER proc [dbo].[STAT_REAPPRO]
@datedebutperiode datetime
, @IDDEPOT int
, @RATIOPERIODECOMMANDE FLOAT
, @IDCUSTOMER INT
, @IDFAMILLE int
, @IDVENDOR int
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

update exp set idtypes = 18 where idtypes = 14 and not idexc_cmdfour is null
go

CREATE function [dbo].[GET_ORDER_ID_FROM_IDRECE] (@idrece as int)
-- Retroune l'ID de commande d'une RECE
returns int
as
begin

declare @ID int
set @ID=		(select 
	case when idtypee=19 then r.idkit_workorder else 
	case when idtypee=17 then idexc_cmdclient else
	case when idtypee=16 then idexc_cmdfour else
	case when idtypee=13 then idrep_cmdfour else
	case when idtypee=1 then idcmdfour else
	null
	end	end end end end
	from rece r
	where r.idrece=@idrece)

	return @ID
end
go

CREATE function [dbo].[GET_ORDER_NUMDOC_FROM_IDRECE] (@idrece as int)
-- Retroune le NUMDOC de commande d'une RECE
returns varchar(500)
as
begin

declare @NUMDOC varchar(500)
set @NUMDOC=		(select 
	case when idtypee=19 then kit_workorder.numdoc else 
	case when idtypee=17 then exc_cmdclient.numdoc else
	case when idtypee=16 then exc_cmdfour.numdoc else
	case when idtypee=13 then rep_cmdfour.numdoc else
	case when idtypee=1 then cmdfour.numdoc else
	null
	end	end end end end
	from rece r
	left join cmdfour on idtypee=1 and cmdfour.idcmdfour=r.idcmdfour
	left join rep_cmdfour on idtypee=13 and rep_cmdfour.id=r.idrep_cmdfour
	left join exc_cmdfour on idtypee=16 and exc_cmdfour.id=r.idexc_cmdfour
	left join exc_cmdclient on idtypee=17 and exc_cmdclient.id=r.idexc_cmdclient
	left join kit_workorder on idtypee=19 and kit_workorder.id=r.idkit_workorder
	where r.idrece=@idrece)

	return @NUMDOC
end
go

CREATE function [dbo].[GET_ORDER_ID_FROM_IDLGNE] (@idlgne as int)
-- Retroune l'ID de commande d'une LGNE celle-ci appartenant à une RECE
-- Les lignes ajoutées dans la RECE et qui ne font pas partoes de la commande sont donc exclues
returns int
as
begin

declare @ID int
set @ID=		(select 
	case when idtypee=19 then r.idkit_workorder else 
	case when idtypee=17 then case when idexc_lgncmdclient>0 then idexc_cmdclient else null end else
	case when idtypee=16 then case when idexc_lgncmdfour>0 then idexc_cmdfour else null end else
	case when idtypee=13 then case when idrep_lgncmdfour>0 then idrep_cmdfour else null end else
	case when idtypee=1 then case when lgne.idlgncmdfour>0 then idcmdfour else null end else
	null
	end	end end end end
	from lgne
	left join rece r on r.idrece=lgne.idrece
	where lgne.idlgne=@idlgne)

	return @ID
end
go

CREATE function [dbo].[GET_ORDER_NUMDOC_FROM_IDLGNE] (@idlgne as int)
-- Retroune le NUMDOC de commande d'une LGNE celle-ci appartenant à une RECE
-- Les lignes ajoutées dans la RECE et qui ne font pas partoes de la commande sont donc exclues
returns varchar(500)
as
begin

declare @NUMDOC varchar(500)
set @NUMDOC=		(select 
	case when idtypee=19 then kit_workorder.numdoc else 
	case when idtypee=17 then exc_cmdclient.numdoc else
	case when idtypee=16 then exc_cmdfour.numdoc else
	case when idtypee=13 then rep_cmdfour.numdoc else
	case when idtypee=1 then cmdfour.numdoc else
	null
	end	end end end end
	from lgne
	left join rece r on r.idrece=lgne.idrece
	left join cmdfour on idtypee=1 and cmdfour.idcmdfour=r.idcmdfour and lgne.idlgncmdfour>0
	left join rep_cmdfour on idtypee=13 and rep_cmdfour.id=r.idrep_cmdfour and lgne.idrep_lgncmdfour>0
	left join exc_cmdfour on idtypee=16 and exc_cmdfour.id=r.idexc_cmdfour and lgne.idexc_lgncmdfour>0
	left join exc_cmdclient on idtypee=17 and exc_cmdclient.id=r.idexc_cmdclient and lgne.idexc_lgncmdclient>0
	left join kit_workorder on idtypee=19 and kit_workorder.id=r.idkit_workorder
	where lgne.idlgne=@idlgne)

	return @NUMDOC
end
go

CREATE function [dbo].[GET_ORDER_ID_FROM_IDEXP] (@idexp as int)
-- Retroune l'ID de commande d'une RECE
returns int
as
begin

declare @ID int
set @ID=		(select 
	case when idtypes=19 then e.idkit_workorder else 
	case when idtypes=17 then idexc_cmdclient else
	case when idtypes=18 then idexc_cmdfour else
	case when idtypes=14 then idrep_cmdfour else
	case when idtypes=1 then idcmdclient else
	null
	end	end end end end
	from exp e
	where e.idexp=@idexp)

	return @ID
end
go

CREATE function [dbo].[GET_ORDER_NUMDOC_FROM_IDEXP] (@idexp as int)
-- Retroune le NUMDOC de commande d'une RECE
returns varchar(500)
as
begin

declare @NUMDOC varchar(500)
set @NUMDOC=		(select 
	case when idtypes=19 then kit_workorder.numdoc else 
	case when idtypes=17 then exc_cmdclient.numdoc else
	case when idtypes=18 then exc_cmdfour.numdoc else
	case when idtypes=14 then rep_cmdfour.numdoc else
	case when idtypes=1 then cmdclient.numdoc else
	null
	end	end end end end
	from exp e
	left join cmdclient on idtypes=1 and cmdclient.idcmdclient=e.idcmdclient
	left join rep_cmdfour on idtypes=14 and rep_cmdfour.id=e.idrep_cmdfour
	left join exc_cmdfour on idtypes=18and exc_cmdfour.id=e.idexc_cmdfour
	left join exc_cmdclient on idtypes=17 and exc_cmdclient.id=e.idexc_cmdclient
	left join kit_workorder on idtypes=19 and kit_workorder.id=e.idkit_workorder
	where e.idexp=@idexp)

	return @NUMDOC
end
go

ALTER view [dbo].[VPN_HISTORY]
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

delete from prefspread where idspread = 2105
delete from spreadcolonne where idspread = 2105
delete from spread where idspread = 2105
go 

------------
insert into SPREAD (ISPROC, READONLY, FIXE, NEW, NOMVUE, NOMTABLE, NOM, IDSPREAD, ISOBJET, [USER] , [DATE] ) values (0, 1, 0, 2105, 'VPN_HISTORY', '', 'VPN_HISTORY', 2105, 0, -1 , getdate() )

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDREF', 0, 500, 'IDREF', 2105, '2105000', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDSITE', 0, 501, 'IDSITE', 2105, '2105001', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDDEPOT', 0, 502, 'IDDEPOT', 2105, '2105002', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 1, 1, 0, 'C', 0, 25, 'I', 'ENTREE', 0, 3, null, 2105, '2105003', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDIO', 0, 504, 'IDIO', 2105, '2105004', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDCMD', 0, 505, 'IDCMD', 2105, '2105005', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 130, 'T', 'DEPOT', 0, 6, 'Header_Store', 2105, '2105006', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'TYPELGN', 0, 8, 'Header_Mvt', 2105, '2105007', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTE', 0, 9, 'Header_Qty', 2105, '2105008', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'UOM', 0, 10, 'Header_UOM', 2105, '2105009', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PRIX', 0, 11, 'Header_UnitPrice', 2105, '2105010', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'DEVISE', 0, 12, 'Title_Currency', 2105, '2105011', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'NUMDOCCMD', 0, 13, 'Header_OrderNumber', 2105, '2105012', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'NUMERO', 0, 14, 'Header_MvtNumber', 2105, '2105013', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'SN', 0, 15, 'Header_SN', 2105, '2105014', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'BN', 0, 16, 'Header_BN', 2105, '2105015', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'INTERNALNUMBER', 0, 17, 'Header_InternalNumber', 2105, '2105016', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATEHISTORY', 0, 7, 'Header_Date', 2105, '2105017', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 0, 0, 0, 0, 0, 1, 'L', 0, 100, 'T', 'IDTYPE', 0, 506, 'types', 2105, '2105018', -1 , getdate() )
go

alter table spreadcolonne alter column columntype varchar(10)
go

create table dbo.FILTREGRID
(
ID int not null identity(1,1) primary key
, IDSPREAD int 
, IDUSER int
, DEFAUT bit
, NOM varchar(1000)
, TRI varchar(1000)
)
go

alter table filtregrid add constraint fk_filtregrid_idspread_spread_idspread
foreign key (IDSPREAD) references spread(IDSPREAD)
on delete cascade
go

alter table filtregrid add constraint fk_filtregrid_iduser_utilisateur_idutilisateur
foreign key (IDUSER) references utilisateur(idutilisateur)
on delete cascade
go

create table dbo.FILTREGRIDCOLUMN
(
ID int not null identity(1,1) primary key
, IDFILTREGRID int
, IDSPREADCOLUMN int
, FILTRE varchar(1000)
)
go

alter table FILTREGRIDCOLUMN add constraint fk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id
foreign key (idfiltregrid) references filtregrid(ID)
on delete cascade
go

alter table FILTREGRIDCOLUMN add constraint fk_FILTREGRIDCOLUMN_idspreadcolumn_spreadcolumn_idcolonne
foreign key (idspreadcolumn) references spreadcolonne(IDcolonne)
on delete cascade
go

delete from prefspread where idspread = 2107
delete from spreadcolonne where idspread = 2107
delete from spread where idspread = 2107

------------
insert into SPREAD (ISPROC, READONLY, FIXE, NEW, NOMVUE, NOMTABLE, NOM, IDSPREAD, ISOBJET, [USER] , [DATE] ) values (0, 0, 0, 2107, 'VLIST_DEVISCLIENT', '', 'VLIST_DEVISCLIENT', 2107, 0, -1 , getdate() )

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'iddevisclient', 0, 500, 'iddevisclient', 2107, '2107000', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'numdoc', 0, 1, 'Header_Numdoc', 2107, '2107001', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idsite', 0, 502, 'idsite', 2107, '2107002', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'site', 0, 3, 'Header_Site', 2107, '2107003', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 504, 'idclient', 2107, '2107004', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'code', 0, 5, 'Header_CustomerCode', 2107, '2107005', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'nom', 0, 6, 'Header_CustomerName', 2107, '2107006', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'refclient', 0, 7, 'Header_CustomerRef', 2107, '2107007', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'operateur', 0, 8, 'Header_CommAgent', 2107, '2107008', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'C', 0, 25, 'I', 'idstatut', 0, 9, 'Header_Status_Image', 2107, '2107009', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'statut', 0, 10, 'Header_Status', 2107, '2107010', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'C', 0, 25, 'I', 'idcriticite', 0, 11, 'Header_PriorityLevel_Image', 2107, '2107011', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'criticite', 0, 12, 'Header_PriorityLevel', 2107, '2107012', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idbanette', 0, 513, 'idbanette', 2107, '2107013', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'banette', 0, 14, 'Header_Tray', 2107, '2107014', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'datedevis', 0, 15, 'Header_DateCreation', 2107, '2107015', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'expirydate', 0, 16, 'Header_ExpiryDate', 2107, '2107016', -1 , getdate() )

insert into versionbdd values ('2.1.69.0', getdate())
print 'Fin de la mise à jour de la base version 2.1.69.0'
print 'Mettre à jour le fichier settings du serveur (dailyOrUpdate passe de bool a integer)'
go
";
            // The whole script goes through parseStringAndUpdate in one call. If a batch fails,
            // the batches before it are not shown to be rolled back here.
            parseStringAndUpdate(sQuery);
        }
    }
}
