using System.Linq;
using System.Data.Common;
using System.Data.SqlClient;
using AMS_DBTools;

namespace SPM_DBUpdater {
    public partial class CUpdater {

        /// <summary>
        /// Running this again reinserts the TYPEE and TYPES column rows for spreads 2113 and 2112,
        /// because nothing deletes them first. The 2111 block is different: its delete statements
        /// clear it before it is inserted again. Those deletes run prefspread, then spreadcolonne,
        /// then spread, which is the reverse of the order in which the script fills them.
        /// </summary>
        private void updateVersion2_1_70_4() {
            // In VREMINDER, daterece is the order's dateclot plus the line's delais in days, or
            // today plus delais when dateclot is null. For example, day D with delais 30 gives
            // D+30. NBDAY counts the days from today to daterappel after getdatepure is applied to
            // both. It is 0 when there is no recall date, 5 for a recall five days ahead, and
            // negative once the date has passed. Each NOMCHAMPS value must match a column name the
            // view returns, for example the TYPEE alias. IDCOLONNE is the spread ID followed by a
            // three-digit index, so '2111' and '027' give '2111027'. The leading commented-out
            // block does not run.
            string szSQL =
                "\r\n" +
                "-- version  2.1.70.4\r\n" +
                "--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)\r\n" +
                "--\tbegin\r\n" +
                "--\t\tinsert into exclusivite_client select c.idtiers, s.idtiers from infosclient c\r\n" +
                "--\t\tcross join infossite s\r\n" +
                "--\tend\r\n" +
                "--go\r\n" +
                "\r\n" +
                "ALTER view [dbo].[VLIST_RECE]\r\n" +
                "as\r\n" +
                "SELECT IDRECE, AUTOGENERATE , NUMDOC, ISDROPSHIP, CODEFOUR, NOMFOUR, CODETRANS, NOMTRANS, CMDFOUR\r\n" +
                ", AWB, IM4IM5, vrece.IDCRITICITE, criticite.libelle as CRITICITE, DATERECE , DATEDOCDOUANE,typee.libelle as TYPEE\r\n" +
                "FROM VRECE   \r\n" +
                "left join criticite on criticite.idcriticite = vrece.idcriticite\r\n" +
                "left join typee on typee.idtypee = vrece.idtypee\r\n" +
                "GO\r\n" +
                "\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY\r\n, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS\r\n, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) \r\n" +
                "values ('', 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'TYPEE', 0, 15, 'Header_ReceiptType'\r\n, 2113, '2113015', -1 , getdate() )\r\n" +
                "go\r\n" +
                "\r\n" +
                "ALTER view [dbo].[VLIST_DELIVERY]\r\n" +
                "as\r\n" +
                "SELECT IDEXP, NUMDOC, ISDROPSHIP, FLAGINTERSITE, CODECLIENT, NOMCLIENT, CODETRANS, NOMTRANS, \r\n" +
                "CMDCLIENT, AWB, DOCEXPORT, DATEEXP, DATEDOCDOUANE, DATEHANDDELIVERED, DATECOLLECTEDBYFA, DATESHIPPED\r\n" +
                ", types.libelle as TYPES\r\n" +
                "FROM VEXP\r\n" +
                "left join types on types.idtypes = vexp.idtypes\r\n" +
                "GO\r\n" +
                "\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'TYPES', 0, 16, 'Header_DeliveryType', 2112, '2112016', -1 , getdate() )\r\n" +
                "go\r\n" +
                "\r\n" +
                "ALTER view [dbo].[VREMINDER]\r\n" +
                "as\r\n" +
                "select l.idref, po.idsite, po.idcmdfour, po.idfour, ref.PN, d.libelle as description, l.qte, l.qtereceived, uom.libelle as uom, cond.libelle as cond\r\n" +
                ", l.delais, dateadd(day, l.delais, isnull(po.dateclot,getdate())) as daterece\r\n" +
                ", r.*\r\n" +
                ", po.datecmd, po.numdoc, po.reffour\r\n" +
                ",datediff(day,dbo.getdatepure(getdate()),dbo.getdatepure(isnull(r.daterappel,getdate()))) as NBDAY\r\n" +
                ", v.code, v.nom\r\n" +
                "from reminder r\r\n" +
                "left join vlgncmdfour l on l.idlgncmdfour = r.idlgncmdfour\r\n" +
                "left join cmdfour po on po.idcmdfour = l.idcmdfour\r\n" +
                "left join tiers v on v.idtiers = po.idfour\r\n" +
                "left join ref on ref.idref = l.idref\r\n" +
                "left join description d on d.iddescription = ref.iddescription\r\n" +
                "left join cond on cond.idcond = l.idcond\r\n" +
                "left join uom on uom.iduom = l.iduom\r\n" +
                "GO\r\n" +
                "\r\n" +
                "\r\n" +
                "delete from prefspread where idspread = 2111\r\n" +
                "delete from spreadcolonne where idspread = 2111\r\n" +
                "delete from spread where idspread = 2111\r\n" +
                "go\r\n" +
                "\r\n" +
                "------------\r\n" +
                "insert into SPREAD (ISPROC, READONLY, FIXE, NEW, NOMVUE, NOMTABLE, NOM, IDSPREAD, ISOBJET, [USER] , [DATE] ) values (0, 0, 0, 2111, 'VREMINDER', 'REMINDER', 'VREMINDER', 2111, 0, -1 , getdate() )\r\n" +
                "\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idcmdfour', 0, 500, 'idcmdfour', 2111, '2111000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idfour', 0, 501, 'idfour', 2111, '2111001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'PN', 0, 1, 'Header_PartNumber', 2111, '2111002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'description', 0, 2, 'Header_Description', 2111, '2111003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 1, 100, 'T', 'qte', 0, 3, 'POStatus_QTYOrdered', 2111, '2111004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'uom', 0, 5, 'Header_UOM', 2111, '2111005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'cond', 0, 6, 'Header_Cond', 2111, '2111006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY , TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 1, 100, 'T', 'delais', 0, 7, 'Header_LeadTime', 2111, '2111007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 1, 100, 'D', 'daterece', 0, 8, 'Header_ReceiptDate', 2111, '2111008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 1, 0, 0, 0, 1, 'R', 0, 100, 'T', 'ID', 0, 509, 'ID', 2111, '2111009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 0, 100, 'T', 'IDLGNCMDFOUR', 0, 510, 'IDLGNCMDFOUR', 2111, '2111010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 1, 0, 'C', 0, 100, 'K', 'OK', 0, 11, 'Header_OK', 2111, '2111011', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'D', 'DATERAPPEL', 0, 12, 'Header_DateRecall', 2111, '2111012', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 1, 0, 'C', 0, 100, 'K', 'PARTIALLYRECEIVED', 0, 13, 'Header_PartiallyReceived', 2111, '2111013', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 1, 0, 'C', 0, 100, 'K', 'PHYSICALLYRECEIVED', 0, 14, 'Header_PhysicallyReceived', 2111, '2111014', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'AWB', 0, 15, 'Header_AWB', 2111, '2111015', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 1, 100, 'T', 'OPERATEUR', 0, 16, 'Header_CommAgent', 2111, '2111016', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'D', 'DATEENVOI', 0, 17, 'Header_DateSent', 2111, '2111017', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'COMMENT', 0, 18, 'Header_Comment', 2111, '2111018', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 1, 100, 'D', 'datecmd', 0, 22, 'Header_DateCreation', 2111, '2111019', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'reffour', 0, 23, 'Header_VendorRef', 2111, '2111020', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'numdoc', 0, 21, 'Header_Numdoc', 2111, '2111021', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 0, 0, 0, 0, 1, 0, 'C', 1, 25, 'I', 'NBDAY', 0, 9, 'Header_NB', 2111, '2111022', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('N2', 0, 0, 0, 0, 0, 1, 0, 'R', 1, 100, 'T', 'QTERECEIVED', 0, 4, 'Header_QtyRece', 2111, '2111023', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CODE', 0, 24, 'Header_VendorCode', 2111, '2111024', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'NOM', 0, 25, 'Header_VendorName', 2111, '2111025', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDREF', 0, 520, 'IDREF', 2111, '2111026', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDSITE', 0, 521, 'IDSITE', 2111, '2111027', -1 , getdate() )\r\n" +
                "go\r\n" +
                "\r\n" +
                "insert into versionbdd values ('2.1.70.4', getdate())\r\n" +
                "print 'Fin de la mise à jour de la base version 2.1.70.4'\r\n" +
                "go\r\n" +
                "-----------------------------------------------------------------\r\n";
                // The whole script is handed over in one call, and splitting it at the GO lines is
                // left to this call. The statements above depend on that split, because they
                // cannot run as a single batch.
                parseStringAndUpdate(szSQL);
        }
        }
}
