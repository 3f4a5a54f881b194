using System;
using System.Linq;
using AMS_DBTools;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        #region Last Version Update
        /// <summary>
        /// Brings the schema to version 2.1.69.3. The version in this method's name, in the header
        /// line of the script and in the row inserted into versionbdd must all stay the same,
        /// because that row is what records that this step has been applied. The script holds only
        /// ALTER statements, so every procedure and function it names must already exist when it
        /// runs, and the DROP TABLE statement fails if STAT_INTEROUTLETANALYSIS_TEMPO is no longer
        /// there.
        /// </summary>
        void updateVersion2_1_69_3()
        {
            // STAT_INTEROUTLETANALYSIS returns one row per site other than @site. NBREQ counts the
            // distinct inter-site orders at @site in @annee whose selected lines go back through
            // idlgnorigine to an order placed at that row's site. NBDN counts the matching
            // deliveries the same way. In the received-not-invoiced HAVING clause, AND binds
            // before OR. Example: a PO line with 10 received, 10 ordered and 4 invoiced gives
            // 10-4=6>0 and 10>4, so it is kept. A line whose latest invoice falls on or after
            // @DateFIN is kept whatever its quantities.
            string sql= @"
-- version  2.1.69.3

ALTER proc [dbo].[STAT_INTEROUTLETANALYSIS]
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
-- La table STAT_INTEROUTLETANALYSIS_TEMPO n'est plus utile dans cette nouvelle PS...
drop table STAT_INTEROUTLETANALYSIS_TEMPO
GO



ALTER proc [dbo].[ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES]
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
ALTER proc [dbo].[ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES]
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



ALTER function [dbo].[GET_ORDER_NUMDOC_FROM_IDEXP] (@idexp as int)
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
	case when idtypes=15 then rep_cmdclient.numdoc else
	case when idtypes=1 then cmdclient.numdoc else
	null
	end	end end end end end
	from exp e
	left join cmdclient on idtypes=1 and cmdclient.idcmdclient=e.idcmdclient
	left join rep_cmdfour on idtypes=14 and rep_cmdfour.id=e.idrep_cmdfour
	left join exc_cmdfour on idtypes=18and exc_cmdfour.id=e.idexc_cmdfour
	left join exc_cmdclient on idtypes=17 and exc_cmdclient.id=e.idexc_cmdclient
	left join kit_workorder on idtypes=19 and kit_workorder.id=e.idkit_workorder
	left join rep_cmdclient on idtypes=15 and rep_cmdclient.id=e.idrep_cmdclient
	where e.idexp=@idexp)

	return @NUMDOC
end
go

ALTER function [dbo].[GET_ORDER_ID_FROM_IDEXP] (@idexp as int)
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
	case when idtypes=15 then idrep_cmdclient else
	null
	end	end end end end end
	from exp e
	where e.idexp=@idexp)

	return @ID
end
GO


ALTER function [dbo].[GET_ORDER_NUMDOC_FROM_IDRECE] (@idrece as int)
-- Retroune le numéro de commande d'une LGNE
returns varchar(500)
as
begin

declare @NUMDOC varchar(500)
set @NUMDOC=		(select 
	case when idtypee=19 then kit_workorder.numdoc else 
	case when idtypee=17 then exc_cmdclient.numdoc else
	case when idtypee=16 then exc_cmdfour.numdoc else
	case when idtypee=13 then rep_cmdfour.numdoc else
	case when idtypee=12 then rep_cmdclient.numdoc else
	case when idtypee=1 then cmdfour.numdoc else
	null
	end	end end end end end
	from rece r
	left join cmdfour on idtypee=1 and cmdfour.idcmdfour=r.idcmdfour
	left join rep_cmdfour on idtypee=13 and rep_cmdfour.id=r.idrep_cmdfour
	left join rep_cmdclient on idtypee=12 and rep_cmdclient.id=r.idrep_cmdclient
	left join exc_cmdfour on idtypee=16 and exc_cmdfour.id=r.idexc_cmdfour
	left join exc_cmdclient on idtypee=17 and exc_cmdclient.id=r.idexc_cmdclient
	left join kit_workorder on idtypee=19 and kit_workorder.id=r.idkit_workorder
	where r.idrece=@idrece)

	return @NUMDOC
end
GO

ALTER function [dbo].[GET_ORDER_NUMDOC_FROM_IDLGNE] (@idlgne as int)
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
	case when idtypee=12 then rep_cmdclient.numdoc else
	case when idtypee=1 then cmdfour.numdoc else
	null
	end	end end end end end
	from lgne
	left join rece r on r.idrece=lgne.idrece
	left join cmdfour on idtypee=1 and cmdfour.idcmdfour=r.idcmdfour and lgne.idlgncmdfour>0
	left join rep_cmdfour on idtypee=13 and rep_cmdfour.id=r.idrep_cmdfour and lgne.idrep_lgncmdfour>0
	left join exc_cmdfour on idtypee=16 and exc_cmdfour.id=r.idexc_cmdfour and lgne.idexc_lgncmdfour>0
	left join exc_cmdclient on idtypee=17 and exc_cmdclient.id=r.idexc_cmdclient and lgne.idexc_lgncmdclient>0
	left join kit_workorder on idtypee=19 and kit_workorder.id=r.idkit_workorder
	left join rep_cmdclient on idtypee=12 and rep_cmdclient.id=r.idrep_cmdclient
	where lgne.idlgne=@idlgne)

	return @NUMDOC
end
GO

ALTER function [dbo].[GET_ORDER_ID_FROM_IDRECE] (@idrece as int)
-- Retroune le numéro de commande d'une LGNE
returns int
as
begin

declare @ID int
set @ID=		(select 
	case when idtypee=19 then r.idkit_workorder else 
	case when idtypee=17 then idexc_cmdclient else
	case when idtypee=16 then idexc_cmdfour else
	case when idtypee=13 then idrep_cmdfour else
	case when idtypee=12 then idrep_cmdclient else
	case when idtypee=1 then idcmdfour else
	null
	end	end end end end end
	from rece r
	where r.idrece=@idrece)

	return @ID
end
GO

ALTER function [dbo].[GET_ORDER_ID_FROM_IDLGNE] (@idlgne as int)
-- Retroune l'ID de commande d'une RECE
returns int
as
begin

declare @ID int
set @ID=		(select 
	case when idtypee=19 then r.idkit_workorder else 
	case when idtypee=17 then case when idexc_lgncmdclient>0 then idexc_cmdclient else null end else
	case when idtypee=16 then case when idexc_lgncmdfour>0 then idexc_cmdfour else null end else
	case when idtypee=13 then case when idrep_lgncmdfour>0 then idrep_cmdfour else null end else
	case when idtypee=12 then case when idrep_lgncmdclient>0 then idrep_cmdclient else null end else
	case when idtypee=1 then case when lgne.idlgncmdfour>0 then idcmdfour else null end else
	null
	end	end end end end end
	from lgne
	left join rece r on r.idrece=lgne.idrece
	where lgne.idlgne=@idlgne)

	return @ID
end
GO





insert into versionbdd values ('2.1.69.3', getdate())
print 'Fin de la mise à jour de la base version 2.1.69.3'
go
        ";
            // Runs the whole script above as this version's update. Everything, including the
            // version record, goes through this single call, so a batch that fails partway can
            // leave some definitions already altered. Before running the script again, check which
            // objects were changed and whether the versionbdd row was written.
            parseStringAndUpdate(sql);
        }
        #endregion
    }
}
