using System;
using System.Windows.Forms;
using AMS_DBTools;

namespace SPM_DBUpdater
{
	public partial class CUpdater
	{
	    #region Version 2.2.0.5
	    
        private void updateVersion2_2_0_5()
		{
			// Inside this verbatim string a double quote must be written twice; single quotes for
			// SQL literals need nothing extra. Each create view sits right after a go because SQL
			// Server requires it to be the first statement in its batch. The view picks up numdoc
			// from the parent order through IDCMDCLIENTPARENT, not from the order the row belongs
			// to, and the left join keeps rows that have no parent. Grid 2150 is deleted before it
			// is inserted, children first (prefspread, spreadcolonne, then spread), so running
			// this part again does not fail on duplicate ids. Its seven columns get ids 2150000 to
			// 2150006. VLIST_CMDCLIENT now also returns ce.idconsigneexp and tiers.idtiers, so
			// both are added to GROUP BY. An order with two instruction rows appears twice in that
			// list. ELIGIBILITE allows at most one row for each pair of order line and lgne, and
			// its rows go away when either side is deleted.
			string request = @"
-- version  2.2.0.5
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
--go


create table dbo.JOURS
(
ID int not null primary key
, LIBELLE varchar(100) not null
)
go

insert into jours values (1, 'Monday')
insert into jours values (2, 'Tuesday')
insert into jours values (3, 'Wednesday')
insert into jours values (4, 'Thursday')
insert into jours values (5, 'Friday')
insert into jours values (6, 'Saturday')
insert into jours values (7, 'Sunday')
go

create table dbo.CONSIGNEEXP
(
ID int not null primary key 
,LIBELLE varchar(100)
)
go

insert into consigneexp values (1, 'Header_PartialOK')
insert into consigneexp values (2, 'Header_NOPartial')
insert into consigneexp values (3, 'Header_Manual')
insert into consigneexp values (4, 'Header_PartialOKConso')
insert into consigneexp values (5, 'Header_NoPartialConso')
insert into consigneexp values (6, 'Header_WeeklyConso')
go

create table dbo.CMDCLIENT_CONSIGNEEXP
(
ID int not null primary key identity(1,1)
, IDCMDCLIENT int references cmdclient(idcmdclient) on delete cascade
, IDCONSIGNEEXP int references consigneexp(id)
, IDJOURS int references jours(id)
, COMMENT text
, IDCMDCLIENTPARENT int references cmdclient(idcmdclient) 
, [USER] int
, [DATE] datetime
)
go

create view dbo.VCMDCLIENT_CONSIGNEEXP
as
select cmdclient_consigneexp.*, cmdclient.numdoc
from cmdclient_consigneexp
left join cmdclient on cmdclient.idcmdclient = cmdclient_consigneexp.idcmdclientparent
go

---------------------------------------
-- VCMDCLIENT_CONSIGNEEXP
---------------------------------------
-- Delete :
delete from prefspread where idspread = 2150
delete from spreadcolonne where idspread = 2150
delete from spread where idspread = 2150

-- Insert :
insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 0, 0, 'VCMDCLIENT_CONSIGNEEXP', 'CMDCLIENT_CONSIGNEEXP', 1, 'CMDCLIENT_CONSIGNEEXP', 2150, -1 , getdate() )

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 1, 0, 0, 0, 1, 'R', 0, 100, 'T', 'ID', 0, 500, 'ID', 2150, '2150000', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 1, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDCMDCLIENT', 0, 501, 'IDCMDCLIENT', 2150, '2150001', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDCONSIGNEEXP', 0, 502, 'IDCONSIGNEEXP', 2150, '2150002', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDJOURS', 0, 503, 'IDJOURS', 2150, '2150003', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'COMMENT', 0, 4, 'COMMENT', 2150, '2150004', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDCMDCLIENTPARENT', 0, 505, 'IDCMDCLIENTPARENT', 2150, '2150005', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'numdoc', 0, 8, 'numdoc', 2150, '2150006', -1 , getdate() )
go

ALTER view [dbo].[VLIST_CMDCLIENT]
as
SELECT CMDCLIENT.IDCMDCLIENT, 
 CMDCLIENT.NUMDOC, CASE WHEN COUNT(TIERSTYPETIERS.IDTYPETIERS) = 3 THEN 1 ELSE 0 END AS INTERSITE , TIERS.CODE, TIERS.NOM, CMDCLIENT.REFCLIENT, CMDCLIENT.OPERATEUR
, CMDCLIENT.IDSTATUT, CMDCLIENT.IDSTATUT as STATUT, CMDCLIENT.IDCRITICITE, CRITICITE.LIBELLE AS CRITICITE
, BANETTE.LIBELLE AS BANETTE, cmdclient.DATECMD, ce.idconsigneexp, tiers.idtiers
FROM CMDCLIENT 
LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS 
LEFT JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS 
LEFT JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS 
LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT 
INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD 
INNER JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE 
LEFT JOIN BANETTE ON CMDCLIENT.IDBANETTE = BANETTE.IDBANETTE 
left join cmdclient_consigneexp ce on ce.idcmdclient = cmdclient.idcmdclient
WHERE TYPECMD.LIBELLE = 'ACH' 
GROUP BY CMDCLIENT.IDCMDCLIENT, STATUT.LIBELLE, CMDCLIENT.NUMDOC, TIERS.CODE, TIERS.NOM
, CMDCLIENT.REFCLIENT, CMDCLIENT.OPERATEUR, CMDCLIENT.IDSTATUT, cmdclient.IDCRITICITE, CRITICITE.LIBELLE
, BANETTE.LIBELLE, cmdclient.DATECMD, ce.idconsigneexp, tiers.idtiers
GO

alter view dbo.VREP_RFLINKER
as
select relationtiers.idtiers1 as idsite, lgnedispoonly.iddepot, lgnedispoonly.idrece, lgnedispoonly.idref, lgnedispoonly.idcond, 
vtiers.codename as depot, rece.numdoc as numdoc, rece.daterece, ref.pn, 
description.libelle as description, cond.libelle as cond,
lgnedispoonly.sn, lgnedispoonly.bn
from lgnedispoonly
left join vtiers on vtiers.idtiers = lgnedispoonly.iddepot
left join lgne on lgne.idlgne = lgnedispoonly.idlgne
left join rece on rece.idrece = lgnedispoonly.idrece
left join ref on ref.idref = lgnedispoonly.idref
left join description on description.iddescription = ref.iddescription
left join cond on cond.idcond = lgnedispoonly.idcond
left join relationtiers on relationtiers.idtiers2 = lgnedispoonly.iddepot
where lgne.idrep_lgncmdclient is null and lgne.idrep_lgncmdfour is null 
--MARC03DEC09 pb si plusieur lignes dans la rf avec ce where
--and (select count(idlgne) from lgne where idrece = rece.idrece) = 1
go


create table dbo.ELIGIBILITE
(
IDLGNCMDCLIENT int not null references lgncmdclient(idlgncmdclient) on delete cascade
, IDLGNE int not null references lgne(idlgne) on delete cascade
, [DATEELIGIBILITE] datetime not null
, constraint u unique (idlgncmdclient, idlgne)
)
go

insert into versionbdd values ('2.2.0.5', getdate())
";
            // The whole script, with its go lines still in it, is the only input; this method does
            // nothing else with the database.
            this.parseStringAndUpdate(request);
		}
		
		#endregion

	    #region Version 2.2.0.4
        private void updateVersion2_2_0_4()
		{
			string request = @"
-- version  2.2.0.4
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
--go
alter table infosclient add IDINCOTERM int references incoterm(idincoterm)
go

insert into versionbdd values ('2.2.0.4', getdate())
";
            // Passes the script as it stands, with no parameters; any value the SQL needs is
            // written into the text itself.
            this.parseStringAndUpdate(request);
		}

		#endregion
	}
}
