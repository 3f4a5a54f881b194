/*
 * Each method holds one version's T-SQL script, with batches separated by GO lines, and passes it
 * to parseStringAndUpdate. Every script ends by inserting its version number and the current time
 * into versionbdd, which records that the step ran.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Linq;
using System.Windows.Forms;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        void updateVersion2_2_0_91()           
        {
            // The column is rebuilt through the temporary comment2 column. The data is copied out
            // before comment is dropped, and copied back after comment is re-added as
            // varchar(2000), so reordering these batches would lose the comments.
            string cmd =
@"-- version  2.2.0.9-1
GO

--MODIFICATION DU TYPE DE LA COLONE COMMENT
alter table cmdclient_consigneexp add comment2 varchar(8000)
GO
update cmdclient_consigneexp set comment2=comment
GO
alter table cmdclient_consigneexp drop column comment
GO
alter table cmdclient_consigneexp add comment varchar(2000)
GO
update cmdclient_consigneexp set comment=comment2
GO
alter table cmdclient_consigneexp drop column comment2
GO
insert into versionbdd values ('2.2.0.91', getdate())
";
            parseStringAndUpdate(cmd);
        }

        void updateVersion2_2_0_92()
        {
            // VPICKING_LIST is altered first because VORDERPREPARATION selects from it. The filter
            // on r.IDLGNCMDCLIENT turns the RESESTOCK left join into an inner one, so only
            // reserved lines of orders in status 13 to 15 appear. In VORDERPREPARATION, an order
            // of 3 lines with 2 reserved, 1 of them eligible, gives NBITEM 3, NBITEMBOOKED 2 and
            // NBITEMELIGIBLE 1.
            string cmd =
            @"-- version  2.2.0.9-2
GO


-- Picking List
ALTER view [dbo].[VPICKING_LIST]
as
/*
select top 10 * from VPICKING_LIST
*/
select  c.idsite,c.idclient,l.IDCMDCLIENT,l.IDLGNCMDCLIENT,r.IDLGNE,l.RANG
,t.CODE,t.NOM
,c.numdoc,c.DATERECEPTIONCMD,c.REFCLIENT,c.operateur
,c.IDCRITICITE,CRITICITE.LIBELLE as CRITICITE
,l.PN,l.DESCR,l.QTE,l.QTEBOOKEDTODELIVER,l.QTEDELIVERED,l.QTESHIPPED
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
where c.IDSTATUT>=13 and c.IDSTATUT<=15 and r.IDLGNCMDCLIENT is not null /*QTEBOOKEDTODELIVER>0*/

GO

ALTER view [dbo].[VORDERPREPARATION]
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
,COUNT(distinct IDLGNCMDCLIENT) as NBITEMBOOKED 
,COUNT(distinct case when dateeligibilite is null then null else IDLGNCMDCLIENT end) as NBITEMELIGIBLE 
from VPICKING_LIST v
group by IDCMDCLIENT
GO
insert into versionbdd values ('2.2.0.92', getdate())
";




            parseStringAndUpdate(cmd);
        }
    }
}
