using AMS_DBTools;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        private void updateVersion2_6_0_3()
        {
            // The GO lines split batches, since SQL Server needs ALTER VIEW alone in its batch.
            // NBJOUR_BEFORE_EXPIRY counts days from today to DATEFIN: expiry ten days ahead gives
            // 10, a lapsed one goes negative, no matched certificate gives 9999.
            string update = @"-- version  2.6.0.3
--if ((select valeur from const where nom = 'spm_distribution') = 1 CLA ou 2 CLB)
--	begin
--		TODO
--	end
GO

ALTER view [dbo].[VVENDORCERTIFICATION]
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
,case when (fc.DATEFIN is null) then 9999 else DATEDIFF(day,GETDATE(),fc.DATEFIN) end as NBJOUR_BEFORE_EXPIRY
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

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 0, 0, 0, 0, 1, 0, 'C', 1, 100, 'T', 'NBJOUR_BEFORE_EXPIRY', 0, 13, 'NBJOUR_BEFORE_EXPIRY', 2153, '2153013', -1 , getdate() )
go

insert into versionbdd values ('2.6.0.3', getdate())
";
            // The versionbdd insert comes last in the script text, after the view and column
            // changes.
            parseStringAndUpdate(update);
        }
    }
}
