using System;
using System.Windows.Forms;
using System.Data.Sql;
using System.Data.SqlClient;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {

        /// <summary>
        /// Adds the supplier invoice list. VLISTE_FACTUREFOUR keeps only FACTURE rows with
        /// IDTYPEFACTURE = 2. Its left joins keep invoices whose tiers, statut or banette is
        /// missing, showing nulls in those columns. CREATE VIEW fails if the view already exists,
        /// and the SPREAD and SPREADCOLONNE ids are fixed, so this script can succeed only once per
        /// database.
        /// </summary>
        private void updateVersion2_1_70_8()
        {
            // Grid registration follows a fixed scheme: the SPREAD id is 2115, and each column's
            // IDCOLONNE is that id followed by a three-digit position, so 2115 and position 3 give
            // '2115003'. IDFACTURE is private, hidden and ranked 500, so it carries the row key
            // without being shown; the other columns are visible at ranks 1 to 8. Each NOMCHAMPS
            // names a column of the view, so renaming an alias in the SELECT means editing its row
            // here.
            String query = @"
-- version  2.1.70.8
--if ((select valeur from const where nom = 'spm_distribution') = 1 EVMERIX ou 2 ELRIVIO)
--	begin
--		insert into exclusivite_client select c.idtiers, s.idtiers from infosclient c
--		cross join infossite s
--	end
--go



create view DBO.VLISTE_FACTUREFOUR
as
SELECT
FACTURE.IDFACTURE
, FACTURE.NUMDOC
, TIERS.CODE + ' - ' + TIERS.NOM AS TIERS
, FACTURE.REFTIERS as REFFOUR
,  FACTURE.IDSTATUT 
, STATUT.LIBELLE AS STATUT
, BANETTE.LIBELLE AS BANETTE
,FACTURE.DATEDEBUTECH
, FACTURE.DATEECH
FROM FACTURE 
LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS 
LEFT JOIN STATUT ON FACTURE.IDSTATUT = STATUT.IDSTATUT 
LEFT JOIN BANETTE ON FACTURE.IDBANETTE = BANETTE.IDBANETTE  
WHERE FACTURE.IDTYPEFACTURE = 2 
go

------------
insert into SPREAD (ISPROC, READONLY, FIXE, NEW, NOMVUE, NOMTABLE, NOM, IDSPREAD, ISOBJET, [USER] , [DATE] ) values (0, 0, 0, 2115, 'VLISTE_FACTUREFOUR', '', 'VLISTE_FACTUREFOUR', 2115, 0, -1 , getdate() )

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDFACTURE', 0, 500, 'IDFACTURE', 2115, '2115000', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'NUMDOC', 0, 1, 'Header_Numdoc', 2115, '2115001', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'TIERS', 0, 2, 'Header_Vendor', 2115, '2115002', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REFFOUR', 0, 3, 'Header_VendorRef', 2115, '2115003', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'C', 0, 25, 'I', 'IDSTATUT', 0, 4, 'IDSTATUT', 2115, '2115004', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'STATUT', 0, 5, 'Header_Status', 2115, '2115005', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'BANETTE', 0, 6, 'Header_Tray', 2115, '2115006', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATEDEBUTECH', 0, 7, 'Header_DateOfInvoice', 2115, '2115007', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATEECH', 0, 8, 'Header_DateOfPayment', 2115, '2115008', -1 , getdate() )
go


insert into versionbdd values ('2.1.70.8', getdate())
print 'Fin de la mise à jour de la base version 2.1.70.8'
-----------------------------------------------------------------
";
            // The string still contains go separators, which the server itself rejects, and CREATE
            // VIEW must open its own batch. The text can therefore only run if it is split on go
            // before execution.
            parseStringAndUpdate(query);
        }

        /// <summary>
        /// Adds the customer invoice list for IDTYPEFACTURE = 1. It is built like the supplier list
        /// but also exposes IDTYPEFACTURE, so spread 2114 has ten columns: two private hidden ids
        /// at ranks 500 and 501, and eight visible columns at ranks 2 to 9.
        /// </summary>
        private void updateVersion2_1_70_6()
        {
            // The update rewrites every attribute of column 2111008 of spread 2111, so the
            // daterece column ends up visible and read-only with the expected receipt date header,
            // whatever its earlier settings were. The delete removes reminders whose purchase
            // order has idstatut 35 or higher. Because the joins are left joins, a reminder whose
            // order line or order is gone gets a null idstatut, fails the comparison and is kept.
            String query = @"
-- version  2.1.70.6
--if ((select valeur from const where nom = 'spm_distribution') = 1 EVMERIX ou 2 ELRIVIO)
--	begin
--		insert into exclusivite_client select c.idtiers, s.idtiers from infosclient c
--		cross join infossite s
--	end
--go

create view DBO.VLISTE_FACTURECLIENT
as
select 
FACTURE.IDFACTURE
,FACTURE.IDTYPEFACTURE
,FACTURE.NUMDOC
, TIERS.CODE + ' - ' + TIERS.NOM AS TIERS
, FACTURE.REFTIERS as REFFOUR , STATUT.IDSTATUT, STATUT.LIBELLE AS STATUT
, BANETTE.LIBELLE AS BANETTE
,FACTURE.DATEDEBUTECH, FACTURE.DATEECH
FROM FACTURE 
LEFT JOIN TIERS ON FACTURE.IDTIERS = TIERS.IDTIERS 
LEFT JOIN STATUT ON FACTURE.IDSTATUT = STATUT.IDSTATUT 
LEFT JOIN BANETTE ON FACTURE.IDBANETTE = BANETTE.IDBANETTE 
WHERE FACTURE.IDTYPEFACTURE = 1 
go


------------
insert into SPREAD (ISPROC, READONLY, FIXE, NEW, NOMVUE, NOMTABLE, NOM, IDSPREAD, ISOBJET, [USER] , [DATE] ) values (0, 0, 0, 2114, 'VLISTE_FACTURECLIENT', '', 'VLISTE_FACTURECLIENT', 2114, 0, -1 , getdate() )

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDFACTURE', 0, 500, 'IDFACTURE', 2114, '2114000', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDTYPEFACTURE', 0, 501, 'IDTYPEFACTURE', 2114, '2114001', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'NUMDOC', 0, 2, 'Header_Numdoc', 2114, '2114002', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'TIERS', 0, 3, 'Header_Customer', 2114, '2114003', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REFFOUR', 0, 4, 'Header_CustomerRef', 2114, '2114004', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'C', 0, 25, 'I', 'IDSTATUT', 0, 5, 'IDSTATUT', 2114, '2114005', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'STATUT', 0, 6, 'Header_Status', 2114, '2114006', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'BANETTE', 0, 7, 'Header_Tray', 2114, '2114007', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATEDEBUTECH', 0, 8, 'Header_DateOfInvoice', 2114, '2114008', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATEECH', 0, 9, 'Header_DateOfPayment', 2114, '2114009', -1 , getdate() )
go

update SPREADCOLONNE set FORMAT = null, FLAGFILTRE = 0, FLAGTEXT = 0, PRIMARYKEY = 0, TOSAVE = 0, COMPULSORY = 0, VISIBLEDEFAUT = 1, PRIVATE = 0, HALIGN = 'L', READONLY = 1, WIDTHDEFAUT = 100, COLUMNTYPE = 'D', NOMCHAMPS = 'daterece', LOCK = 0, RANGDEFAUT = 8, HEADER = 'Header_ExpectedReceiptDate', IDSPREAD = 2111, IDCOLONNE = '2111008', [USER] = -1 , [DATE] = getdate()  where IDCOLONNE = 2111008
GO

-- EFFACEMENT DES REMINDER SUR DES PO CLOTUREE (PAUL)
delete reminder where id in (
select r.id
from reminder r
left join lgncmdfour l on l.idlgncmdfour=r.idlgncmdfour
left join cmdfour c on c.idcmdfour=l.idcmdfour
where c.idstatut>=35)
GO


insert into versionbdd values ('2.1.70.6', getdate())
print 'Fin de la mise à jour de la base version 2.1.70.6'
go
-----------------------------------------------------------------
";
            // The versionbdd row is inserted in the final batch, after the view, grid, update and
            // delete batches.
            parseStringAndUpdate(query);
        }

        /// <summary>
        /// Redefines the existing VREMINDER view with ALTER, so unlike the create scripts it needs
        /// the view to exist, and the ALTER itself can be rerun. daterece adds the line's delais in
        /// days to the order's dateclot, or to the current date when dateclot is null; for example,
        /// delais 10 gives dateclot plus 10 days.
        /// </summary>
        private void updateVersion2_1_70_5()
        {
            // NBDAY ranks reminders. It is 10000 when qtereceived has reached qte, otherwise 9999
            // when r.ok is 1, otherwise the day difference from today to daterappel, with both
            // sides passed through dbo.getdatepure. A null daterappel is treated as today and so
            // gives 0. A reminder due in 3 days yields 3 and an overdue one a negative count, so
            // the two sentinel values sort after any day count below 9999. Because r.* is expanded
            // when the view is defined, a column added to reminder appears here only after the
            // view is altered again.
            String query = @"
-- version  2.1.70.5
--if ((select valeur from const where nom = 'spm_distribution') = 1 EVMERIX ou 2 ELRIVIO)
--	begin
--		insert into exclusivite_client select c.idtiers, s.idtiers from infosclient c
--		cross join infossite s
--	end
--go

ALTER view [dbo].[VREMINDER]
as
select l.idref, po.idsite, po.idcmdfour, po.idfour, ref.PN, d.libelle as description, l.qte, l.qtereceived, uom.libelle as uom, cond.libelle as cond
, l.delais, dateadd(day, l.delais, isnull(po.dateclot,getdate())) as daterece
, r.*
, po.datecmd, po.numdoc, po.reffour
,case when  l.qtereceived>=l.qte then 10000 else case when r.ok=1 then 9999 else datediff(day,dbo.getdatepure(getdate()),dbo.getdatepure(isnull(r.daterappel,getdate()))) end end as NBDAY
, v.code, v.nom
from reminder r
left join vlgncmdfour l on l.idlgncmdfour = r.idlgncmdfour
left join cmdfour po on po.idcmdfour = l.idcmdfour
left join tiers v on v.idtiers = po.idfour
left join ref on ref.idref = l.idref
left join description d on d.iddescription = ref.iddescription
left join cond on cond.idcond = l.idcond
left join uom on uom.iduom = l.iduom
GO

insert into versionbdd values ('2.1.70.5', getdate())
print 'Fin de la mise à jour de la base version 2.1.70.5'
go
-----------------------------------------------------------------
";
            // The script sends only the ALTER and the version row. The ALTER sits alone before its
            // GO because ALTER VIEW must be the first statement of its batch.
            parseStringAndUpdate(query);
        }
    }
}
