/*
 * Two upgrade steps of the partial CUpdater each build one T-SQL script and pass it to
 * parseStringAndUpdate. updateVersion2_1_72_6 redefines the serial number finder and receipt entry
 * views, adds one SPREADCOLONNE row, updates another, and sets the lead times of one priority.
 * updateVersion2_1_72_7 rewrites three SPREADCOLONNE rows of spread 2021. Each script ends with a
 * versionbdd insert for its own version.
 */
using System.Linq;
using AMS_DBTools;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        /// <summary>
        /// Spread 2021 columns 2021002, 2021003 and 2021004 become bound to CODEREPAIRSHOP,
        /// NOMREPAIRSHOP and REFREPAIRSHOP. They show by default at ranks 3, 4 and 5 under the
        /// vendor code, name and reference headers, 100 wide, left aligned, visible and not
        /// read-only.
        /// </summary>
        private void updateVersion2_1_72_7()
        {
            string query = "";

            // Each update matches on the IDCOLONNE it also writes, so the key does not change. The
            // row is only rewritten with the listed settings, and an id with no row changes
            // nothing.
            query = @"
-- version  2.1.72.7

update SPREADCOLONNE set FORMAT = null, FLAGFILTRE = 0, FLAGTEXT = 1, PRIMARYKEY = 0, TOSAVE = 0, COMPULSORY = 0, VISIBLEDEFAUT = 1, PRIVATE = 0, HALIGN = 'L', READONLY = 0, WIDTHDEFAUT = 100, COLUMNTYPE = 'T', NOMCHAMPS = 'CODEREPAIRSHOP', LOCK = 0, RANGDEFAUT = 3, HEADER = 'Header_VendorCode', IDSPREAD = 2021, IDCOLONNE = '2021002', [USER] = -1 , [DATE] = getdate()  where IDCOLONNE = 2021002
go

------------
update SPREADCOLONNE set FORMAT = null, FLAGFILTRE = 0, FLAGTEXT = 1, PRIMARYKEY = 0, TOSAVE = 0, COMPULSORY = 0, VISIBLEDEFAUT = 1, PRIVATE = 0, HALIGN = 'L', READONLY = 0, WIDTHDEFAUT = 100, COLUMNTYPE = 'T', NOMCHAMPS = 'NOMREPAIRSHOP', LOCK = 0, RANGDEFAUT = 4, HEADER = 'Header_VendorName', IDSPREAD = 2021, IDCOLONNE = '2021003', [USER] = -1 , [DATE] = getdate()  where IDCOLONNE = 2021003
go

------------
update SPREADCOLONNE set FORMAT = null, FLAGFILTRE = 0, FLAGTEXT = 1, PRIMARYKEY = 0, TOSAVE = 0, COMPULSORY = 0, VISIBLEDEFAUT = 1, PRIVATE = 0, HALIGN = 'L', READONLY = 0, WIDTHDEFAUT = 100, COLUMNTYPE = 'T', NOMCHAMPS = 'REFREPAIRSHOP', LOCK = 0, RANGDEFAUT = 5, HEADER = 'Header_VendorRef', IDSPREAD = 2021, IDCOLONNE = '2021004', [USER] = -1 , [DATE] = getdate()  where IDCOLONNE = 2021004
go

insert into versionbdd values ('2.1.72.7', getdate())
";

            this.parseStringAndUpdate(query);
        }

        /// <summary>
        /// VSERIALNUMBERFINDER reaches RECE and REF through inner joins, so a reception line
        /// lacking either row is left out. The left join to typee only adds the reception type
        /// label and keeps lines that have none. The SPREADCOLONNE insert adds a private IDLGNE
        /// column to spread 2034 at rank 505, hidden by default. It does not check whether column
        /// 2034014 already exists.
        /// </summary>
        private void updateVersion2_1_72_6()
        {
            string query = "";

            // LGNESTATUS tests in this order: no stock gives Sold out, then no available quantity
            // gives Reserved, then availableforsale 0 gives Not for Sale, then condition 11 or the
            // discrepancy flag gives Not Available, and anything else is Available. So a line with
            // stock but nothing available shows Reserved even when its discrepancy flag is set.
            // QTESHIPPED is the received base quantity minus the stock base quantity. The last
            // update sets both lead times of priority 3 to 2.
            query = @"

ALTER VIEW [dbo].[VSERIALNUMBERFINDER]
AS
SELECT 
LGNE.IDLGNE, LGNE.IDRECE, dbo.LGNE.IDREF, dbo.LGNE.IDDEPOT, dbo.LGNE.IDCOND, dbo.LGNE.IDUOM, dbo.RECE.NUMDOC, dbo.LGNE.SN, 
                      dbo.LGNE.BN, dbo.LGNE.InternalNumber, dbo.LGNE.QTE, dbo.RECE.AWB, dbo.RECE.DATERECE, dbo.REF.PN, typee.libelle as TYPEE
FROM         dbo.LGNE INNER JOIN
                      dbo.RECE ON dbo.LGNE.IDRECE = dbo.RECE.IDRECE 
left join typee on typee.idtypee = rece.idtypee
INNER JOIN
                      dbo.REF ON dbo.LGNE.IDREF = dbo.REF.IDREF
GO

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 0, 0, 0, 0, 0, 1, 'L', 0, 100, 'T', 'IDLGNE', 0, 505, 'IDLGNE', 2034, '2034014', -1 , getdate() )
go

update SPREADCOLONNE set FORMAT = '', FLAGFILTRE = 0, FLAGTEXT = 1, PRIMARYKEY = 0, TOSAVE = 0, COMPULSORY = 0, VISIBLEDEFAUT = 1, PRIVATE = 0, HALIGN = 'L', READONLY = 0, WIDTHDEFAUT = 100, COLUMNTYPE = 'T', NOMCHAMPS = 'INTERNALNUMBER', LOCK = 0, RANGDEFAUT = 8, HEADER = 'Header_IN', IDSPREAD = 2089, IDCOLONNE = '2089009', [USER] = -1 , [DATE] = getdate()  where IDCOLONNE = 2089009
go


-- PAUL_30SEP09: modification du statut. si non conformité ouverte=>Not Available et Sold Out passe avant not available
alter view [dbo].[VRECEIPTENTRY]
as
select
--IDS
l.IDLGNE,l.IDUOM, ref.IDREF, ref.SERIALISE, l.DISCREPANCY as ISDISCREPANCY, l.IDCOND, l.IDDEPOT, l.IDDEVISE, l.IDDISCREPANCY, l.IDINSPECTIONLIST, r.IDRECE, r.IDSITE
--STATUS
,	
	case when isnull(qtestock,0)=0 then 'Sold out' else 
	case when isnull(qtedispo,0) = 0 then 'Reserved' else
	case when l.availableforsale=0 then 'Not for Sale' else 
	case when l.idcond=11 or l.discrepancy=1 then 'Not Available' else 
	'Available' end end end  end as LGNESTATUS
--CARTOUCHE PN
,ref.PN, d.libelle as DESCRIPTION, famille.libelle as FAMILLE
,dbo.GET_NHA_FROM_IDREF(l.idref) as NHA
, fabriquant.codename as FABRICANT
, chapitreata.libelle as ATA
--MAIN
,dbo.GET_QTE_FORMATEE(l.QTE,l.idref,l.iduom) as QTE
,dbo.GET_QTE_FORMATEE(l.QTEUOMBASE,l.idref,0) as QTEUOMBASE
,uomBase.libelle as UOMBASE
,dbo.GET_QTE_FORMATEE(isnull(isnull(l.QTEUOMBASE,0)-isnull(dispo.QTESTOCKUOMBASE,0),0),l.idref,0)  as QTESHIPPED
,dbo.GET_QTE_FORMATEE(isnull(dispo.QTESTOCKUOMBASE,0),l.idref,0) as QTESTOCK
,dbo.GET_QTE_FORMATEE(isnull(dispo.QTERESERVEUOMBASE,0),l.idref,0) as QTEBOOKED
,dbo.GET_QTE_FORMATEE(isnull(dispo.QTEDISPOUOMBASE,0),l.idref,0) as QTEDISPO
,l.PRIX
, discrepancy.numdoc as DISCREPANCY
, l.SN, l.BN, l.INTERNALNUMBER
,l.DATEFAB as MANUFDATE, l.DATEPEREMPTION as EXPIRYDATE, l.DATESORTIE as CUREDATE
,l.AMDT, l.CSN, l.TSN, l.CSO, l.TSO
,l.WARRANTY_MONTH, l.WARRANTY_HOURS, l.WARRANTY_CYCLES
,l.AVAILABLEFORSALE
--INFOS
,r.NUMDOC, r.DATERECE, typee.libelle as TYPEE, rfSite.code as RFSITE
,r.DATEPHYSICALLYRECEIVED, r.NUMBL as BILLOFENTRY, r.SUPPLIERCOC
,r.AWB, r.IM4IM5 as IMPORTDOCUMENT, r.DATEDOCDOUANE
--ORIGIN
,dbo.GET_ORDER_NUMDOC_FROM_IDLGNE(l.idlgne) as ORIGIN_ORDER
,dbo.GET_ORDER_TIERS_FROM_IDLGNE(l.idlgne) as ORIGIN_TIERS
--DESTINATION
,dbo.GET_CUSTOMER_ORDER_FROM_IDLGNE(l.idlgne) as DEST_ORDER
, dbo.GET_CUSTOMER_FROM_IDLGNE(l.idlgne) as DEST_TIERS
, dbo.GET_DISTRIBUTOR_FROM_IDLGNE(l.idlgne) as DEST_DISTRIBUTOR
from lgne l
left join lgnedispo dispo on dispo.idlgne = l.idlgne
left join ref on ref.idref = l.idref
left join description d on d.iddescription = ref.iddescription
left join famille on famille.idfamille = ref.idfamille
left join vtiers fabriquant on fabriquant.idtiers = ref.idfabricant
left join chapitreata on chapitreata.idchapitreata = ref.idchapitreata
left join uom uomRece on uomRece.iduom = l.iduom
left join uom uomBase on uomBase.iduom = ref.iduombase
left join rece r on r.idrece = l.idrece
left join typee on typee.idtypee = r.idtypee
left join tiers rfSite on rfSite.idtiers = r.idsite
left join discrepancy on discrepancy.iddiscrepancy  = l.iddiscrepancy
GO
-- Critical=2jours purchasing et 2 jours dispatching
update criticite set purchase_leadtime=2,store_leadtime=2 where idcriticite=3
GO


insert into versionbdd values ('2.1.72.6', getdate())
";

            this.parseStringAndUpdate(query);
        }

    }
}
