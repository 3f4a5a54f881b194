using System.Windows.Forms;

using System.Data.SqlClient;


namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
                  /// <summary>
                  /// Takes no input and returns nothing, so all of its effect comes through the
                  /// script handed on at the end. Statements depend on earlier ones in the same
                  /// text: FC_VLGNCMDCLIENT_CALCULQTEPREPARED is created before VLGNCMDCLIENT calls
                  /// it. Backups of spreadcolonne and prefspread are taken before spread 47 is
                  /// changed. The versionbdd insert is the last statement.
                  /// </summary>
                  private void updateVersion2_6_0_0()
            {
                // Uses "\r\n" line ends and lone GO or go lines to separate batches. GO is a
                // convention of SQL Server tools rather than a T-SQL statement, so this text needs
                // a runner that splits on GO in either case. Customer-side invoice views keep
                // idtypefacture 1 or 3, and vendor-side views keep 2 or 4. In the per-customer
                // procedure, 0 for @idcriticite or @typeorigine disables that filter; 3 delayed
                // lines out of 8 give cast(100.0*3/8) = 37.5. SELECT INTO creates the bak_ tables,
                // so they must not already exist. The rank shift runs before the insert, so the
                // old rank-8 column moves to 9 and QTEPREPARED takes 8.
                string c =
                    "-- version  2.6.0.0" + "\r\n" +
                    "--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)" + "\r\n" +
                    "--\tbegin" + "\r\n" +
                    "--\t\tTODO" + "\r\n" +
                    "--\tend" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "--Les factures dans la réparation **************" + "\r\n" +
                    "ALTER view [dbo].[VREP_FACTURECMDCLIENT]" + "\r\n" +
                    "as" + "\r\n" +
                    "select facture.IDFACTURE, rep_cmdinfacture.IDREP_CMDCLIENT as IDDOCPARENT, facture.NUMDOC , facture.DATEDEBUTECH, facture.reftiers, statut.libelle as STATUT, 0 as TOTALAMOUNT" + "\r\n" +
                    "from facture" + "\r\n" +
                    "left join rep_cmdinfacture on rep_cmdinfacture.idfacture = facture.idfacture" + "\r\n" +
                    "left join statut on statut.idstatut = facture.idstatut" + "\r\n" +
                    "where idtypefacture = 1 or idtypefacture = 3" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER view [dbo].[VREP_FACTURECMDFOUR]" + "\r\n" +
                    "as" + "\r\n" +
                    "select facture.IDFACTURE, rep_lgncmdfour.iddocparent, facture.NUMDOC , facture.DATEDEBUTECH, facture.reftiers, statut.libelle as STATUT, 0 as TOTALAMOUNT from rep_lgncmdfour" + "\r\n" +
                    "left join lgne on lgne.idrep_lgncmdfour = rep_lgncmdfour.id" + "\r\n" +
                    "left join lgnfacture on lgnfacture.idlgn = lgne.idlgne" + "\r\n" +
                    "left join facture on facture.idfacture = lgnfacture.idfacture" + "\r\n" +
                    "left join statut on statut.idstatut = facture.idstatut" + "\r\n" +
                    "where facture.idtypefacture = 2 or idtypefacture = 4" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "--Les factures dans les échanges *************" + "\r\n" +
                    "ALTER view [dbo].[VEXC_FACTURECMDCLIENT]" + "\r\n" +
                    "as" + "\r\n" +
                    "select facture.IDFACTURE, exc_cmdinfacture.IDEXC_CMDCLIENT as IDDOCPARENT, facture.NUMDOC , " + "\r\n" +
                    "facture.DATEDEBUTECH, facture.reftiers, statut.libelle as STATUT, 0 as TOTALAMOUNT from facture" + "\r\n" +
                    "left join exc_cmdinfacture on exc_cmdinfacture.idfacture = facture.idfacture" + "\r\n" +
                    "left join statut on statut.idstatut = facture.idstatut" + "\r\n" +
                    "where idtypefacture = 1 or idtypefacture = 3" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER view [dbo].[VEXC_FACTURECMDFOUR]" + "\r\n" +
                    "as" + "\r\n" +
                    "select facture.IDFACTURE, exc_lgncmdfour.iddocparent, facture.NUMDOC , facture.DATEDEBUTECH, facture.reftiers, statut.libelle as STATUT, 0 as TOTALAMOUNT " + "\r\n" +
                    "from exc_lgncmdfour" + "\r\n" +
                    "left join lgne on lgne.idexc_lgncmdfour = exc_lgncmdfour.id" + "\r\n" +
                    "left join lgnfacture on lgnfacture.idlgn = lgne.idlgne" + "\r\n" +
                    "left join facture on facture.idfacture = lgnfacture.idfacture" + "\r\n" +
                    "left join statut on statut.idstatut = facture.idstatut" + "\r\n" +
                    "where facture.idtypefacture = 2 or idtypefacture = 4" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "-- Les factures dans l'achat vente" + "\r\n" +
                    "ALTER view [dbo].[VLREQ_CUSTOMERINVOICE]" + "\r\n" +
                    "as" + "\r\n" +
                    "select facture.idfacture, facture.numdoc, Facture.DATEDEBUTECH as datefacture, statut.libelle as statut, 0 as montant, exp.idcmdclient " + "\r\n" +
                    ",facture.reftiers as refclient" + "\r\n" +
                    "from facture" + "\r\n" +
                    "left join lgnfacture on lgnfacture.idfacture = facture.idfacture" + "\r\n" +
                    "left join lgns on lgns.idlgns = lgnfacture.idlgn" + "\r\n" +
                    "left join lgnexpclient on lgnexpclient.idlgns = lgns.idlgns" + "\r\n" +
                    "left join exp on exp.idexp = lgnexpclient.idexp" + "\r\n" +
                    "left join statut on statut.idstatut = facture.idstatut" + "\r\n" +
                    "where idtypefacture = 1 or idtypefacture = 3" + "\r\n" +
                    "group by facture.idfacture, facture.numdoc, facture.datedebutech, statut.libelle, exp.idcmdclient,facture.reftiers" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER view [dbo].[VLPO_VENDORINVOICE]" + "\r\n" +
                    "as" + "\r\n" +
                    "select facture.idfacture, facture.numdoc, facture.datedebutech as datefacture, statut.libelle as statut, 0 as montant, rece.idcmdfour as idcmdfour" + "\r\n" +
                    ",facture.reftiers as reffour" + "\r\n" +
                    "from facture" + "\r\n" +
                    "left join lgnfacture on lgnfacture.idfacture = facture.idfacture" + "\r\n" +
                    "left join lgne on lgne.idlgne = lgnfacture.idlgn" + "\r\n" +
                    "left join rece on rece.idrece = lgne.idrece" + "\r\n" +
                    "left join statut on statut.idstatut = facture.idstatut" + "\r\n" +
                    "where facture.idtypefacture = 2 or idtypefacture = 4" + "\r\n" +
                    "group by facture.idfacture, facture.numdoc, facture.datedebutech, statut.libelle, rece.idcmdfour,facture.reftiers" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "-- Les factures dans les PN" + "\r\n" +
                    "ALTER view [dbo].[VLPN_CUSTOMERINVOICE]" + "\r\n" +
                    "as" + "\r\n" +
                    "select facture.idfacture, facture.numdoc, facture.datedebutech as datefacture, statut.libelle as statut, 0 as montant, facture.reftiers, vtiers.codename, lgnfacture.idref as idref " + "\r\n" +
                    "from facture" + "\r\n" +
                    "left join lgnfacture on lgnfacture.idfacture = facture.idfacture" + "\r\n" +
                    "left join lgns on lgns.idlgns = lgnfacture.idlgn" + "\r\n" +
                    "left join lgnexpclient on lgnexpclient.idlgns = lgns.idlgns" + "\r\n" +
                    "left join exp on exp.idexp = lgnexpclient.idexp" + "\r\n" +
                    "left join statut on statut.idstatut = facture.idstatut" + "\r\n" +
                    "left join vtiers on vtiers.idtiers = facture.idtiers" + "\r\n" +
                    "where idtypefacture = 1 or idtypefacture = 3" + "\r\n" +
                    "group by facture.idfacture, facture.numdoc, facture.datedebutech, statut.libelle, facture.reftiers, vtiers.codename, lgnfacture.idref" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER view [dbo].[VLPN_VENDORINVOICE]" + "\r\n" +
                    "as" + "\r\n" +
                    "select facture.idfacture, facture.numdoc, facture.datedebutech as datefacture, statut.libelle as statut, 0 as montant, facture.reftiers, vtiers.codename, lgnfacture.idref as idref " + "\r\n" +
                    "from facture" + "\r\n" +
                    "left join lgnfacture on lgnfacture.idfacture = facture.idfacture" + "\r\n" +
                    "left join lgne on lgne.idlgne = lgnfacture.idlgn" + "\r\n" +
                    "left join rece on rece.idrece = lgne.idrece" + "\r\n" +
                    "left join statut on statut.idstatut = facture.idstatut" + "\r\n" +
                    "left join vtiers on vtiers.idtiers = facture.idtiers" + "\r\n" +
                    "where idtypefacture = 2 or idtypefacture = 4" + "\r\n" +
                    "group by facture.idfacture, facture.numdoc, facture.datedebutech, statut.libelle, facture.reftiers, vtiers.codename, lgnfacture.idref" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "delete from const_typefacturerrq where ID = 3" + "\r\n" +
                    "go" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER view [dbo].[STAT_DISPATCHING_DELAY]" + "\r\n" +
                    "as" + "\r\n" +
                    "--------------------------------------------------------------------" + "\r\n" +
                    "-- statistiques des temps de process au magasins" + "\r\n" +
                    "-- DEVX_28SEP09: correction du calcul du nombre de jours disponibles" + "\r\n" +
                    "-- DEVX_27OCT09: Prise en compte du délais total fc VENDOR et STOCK" + "\r\n" +
                    "-- DEVX_09NOV09 : idcriticite et typeorigine" + "\r\n" +
                    "-- DEVX_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT" + "\r\n" +
                    "-- DEVX_07JAN10 : Correction de calcul sur le NBDAYS_BEFORE_DISPATCHING" + "\r\n" +
                    "-- DEVX_08JAN10 : Correction de calcul sur la fc Calcul_Goods_Availability_Date_B" + "\r\n" +
                    "-- DEVX_04MAR10 : Filtrage sur les lignes sélectionnées LGNE et LGNS (LGNESEL et LGNSSEL ne le permet pas dans ce cas)" + "\r\n" +
                    "-- DEVX_06MAY10 : Remise en route du DATEREADYTOSHIP (déjà la ???) et NBDAYS_OF_DELAY_NOT_JUSTIFIED" + "\r\n" +
                    "--------------------------------------------------------------------------------------" + "\r\n" +
                    "" + "\r\n" +
                    "/*" + "\r\n" +
                    "select * from STAT_DISPATCHING_DELAY where idclient=8241 and DATE_REQ>='01-01-2010'" + "\r\n" +
                    "*/" + "\r\n" +
                    "select *" + "\r\n" +
                    ",dbo.CALCUL_RETARD_MAGASIN(NBDAYS_BEFORE_DISPATCHING,PRIORITY_AUTHORIZED_LEADTIME,LEADTIME_AVAILABLE_TO_DISPATCH) as NBDAYS_OF_DELAY" + "\r\n" +
                    ",dbo.CALCUL_RETARD_MAGASIN(NBDAYS_BEFORE_READYTOSHIP,PRIORITY_AUTHORIZED_LEADTIME,LEADTIME_AVAILABLE_TO_DISPATCH) as NBDAYS_OF_DELAY_NOT_JUSTIFIED" + "\r\n" +
                    "from (select *" + "\r\n" +
                    "--,case when(REAL_CUMULATED_LEADTIME>REQ_EXPECTED_LEADTIME) then REAL_CUMULATED_LEADTIME-REQ_EXPECTED_LEADTIME else null end  as NBDAYS_OF_DELAY_CUMULATED" + "\r\n" +
                    ",case when PARTS_AVAILABLE_SINCE<REQ_EXPECTED_SHIPPING_DATE then dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,REQ_EXPECTED_SHIPPING_DATE) else 0 end  as LEADTIME_AVAILABLE_TO_DISPATCH" + "\r\n" +
                    "from (select *" + "\r\n" +
                    "--,datediff(day,CUST_ORDER_DATE,SHIPPING_DATE)as REAL_CUMULATED_LEADTIME" + "\r\n" +
                    ",dateadd(day,dbo.calcul_delais(REQ_EXPECTED_LEADTIME,typeorigine),CUST_ORDER_DATE) as REQ_EXPECTED_SHIPPING_DATE" + "\r\n" +
                    ",case when PARTS_AVAILABLE_SINCE is null then 0 else dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,SHIPPING_DATE )end as NBDAYS_BEFORE_DISPATCHING --DEVX_07JAN10" + "\r\n" +
                    ",case when PARTS_AVAILABLE_SINCE is null then 0 else dbo.DATEDIFF_NBJOUROUVRABLE(PARTS_AVAILABLE_SINCE,DATEREADYTOSHIP )end as NBDAYS_BEFORE_READYTOSHIP --DEVX_06MAY10" + "\r\n" +
                    ",case when PARTS_AVAILABLE_SINCE is null then 0 else datediff(hour,PARTS_AVAILABLE_SINCE,SHIPPING_DATE )end as NBHOURS_BEFORE_DISPATCHING --DEVX_07JAN10" + "\r\n" +
                    "from(select cmd.idcmdclient,cmd.idclient,cmd.idsite" + "\r\n" +
                    ",cmd.idcriticite --DEVX_09OnV09" + "\r\n" +
                    ",l.idlgncmdclient,l.rang" + "\r\n" +
                    ",c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME" + "\r\n" +
                    ",cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE,p.libelle as PRIORITY,p.STORE_LEADTIME as PRIORITY_AUTHORIZED_LEADTIME" + "\r\n" +
                    ",PN,l.QTE AS QTY_ORDERED" + "\r\n" +
                    ",l.typeorigine /*1=STOCK 2:VENDOR 3:INTERSITE_STOCK 4:INTERSITE_VENDOR*/" + "\r\n" +
                    ",lgns.qte as QTY_SHIPPED" + "\r\n" +
                    "--,(select top 1 dateexp from lgnexpclient lgnexp left join exp on exp.idexp=lgnexp.idexp where lgnexp.idlgncmdclient=l.idlgncmdclient order by dateexp desc) as SHIPPING_DATE" + "\r\n" +
                    "/*,case when isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>=cmd.datecmd then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end as PARTS_AVAILABLE_SINCE*/" + "\r\n" +
                    ",dbo.Calcul_Goods_Availability_Date_B(lgne.idlgne,l.idlgncmdclient)as PARTS_AVAILABLE_SINCE" + "\r\n" +
                    ",exp.shipdate as SHIPPING_DATE" + "\r\n" +
                    "/*,dbo.DATEDIFF_NBJOUROUVRABLE(case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBDAYS_BEFORE_DISPATCHING*/" + "\r\n" +
                    "/*,datediff(hour,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBHOURS_BEFORE_DISPATCHING*/" + "\r\n" +
                    "--,datediff(minute,case when (isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece)>cmd.datecmd) then isnull(rece.DATEPHYSICALLYRECEIVED,rece.daterece) else cmd.datecmd end,exp.dateexp ) as NBMINUTES_BEFORE_DISPATCHING" + "\r\n" +
                    ",delais as REQ_EXPECTED_LEADTIME" + "\r\n" +
                    ",isnull(EXCLUDE_PROCESSINGTIME_STAT,0) as EXCLUDE_PROCESSINGTIME_STAT--DEVX_10NOV09" + "\r\n" +
                    ",case when exp.shipdate<exp.DATEREADYTOSHIP then exp.shipdate else exp.DATEREADYTOSHIP end as  DATEREADYTOSHIP/*DEVX_06MAY10 il y a des pièces pas ready to ship et pourtant expédiées !*/" + "\r\n" +
                    "from cmdclient cmd" + "\r\n" +
                    "left join tiers as c on c.idtiers=cmd.idclient" + "\r\n" +
                    "left join criticite p on p.idcriticite=cmd.idcriticite" + "\r\n" +
                    "left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient" + "\r\n" +
                    "left join lgnexpclient lgndn on lgndn.idlgncmdclient=l.idlgncmdclient" + "\r\n" +
                    "left join vexp_shipdate exp on exp.idexp=lgndn.idexp" + "\r\n" +
                    "left join lgns on lgns.idlgns=lgndn.idlgns" + "\r\n" +
                    "left join es on es.idlgns=lgns.idlgns" + "\r\n" +
                    "left join lgne on lgne.idlgne=es.idlgne" + "\r\n" +
                    "left join rece on rece.idrece=lgne.idrece" + "\r\n" +
                    "where l.selection=1 and lgns.selection=1 and lgne.selection=1" + "\r\n" +
                    ") as CALCUL1) as CALCUL2) as CALCUL3" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER proc [dbo].[STAT_DISPATCHING_DELAY_PER_CUSTOMER]" + "\r\n" +
                    "-- DEVX_09NOV09 : idcriticite et typeorigine" + "\r\n" +
                    "-- DEVX_10NOV09 : EXCLUDE_PROCESSINGTIME_STAT" + "\r\n" +
                    "-- DEVX_06MAY10 : Calul sur nbdays_of_delay_not_justified à la place de nbdays_of_delay" + "\r\n" +
                    "@datedebut datetime" + "\r\n" +
                    ",@datefin datetime" + "\r\n" +
                    ",@idsite int" + "\r\n" +
                    ",@idcriticite int --facultatif" + "\r\n" +
                    ",@typeorigine int --facultatif" + "\r\n" +
                    "as" + "\r\n" +
                    "/*" + "\r\n" +
                    "exec STAT_DISPATCHING_DELAY_PER_CUSTOMER '01-01-2009','12-31-2009',3,0,0" + "\r\n" +
                    "*/" + "\r\n" +
                    "" + "\r\n" +
                    "select idclient,CUSTOMER_CODE,CUSTOMER_NAME" + "\r\n" +
                    ",count(distinct idcmdclient) AS NB_CMD_REQ" + "\r\n" +
                    ",count(distinct idlgncmdclient) AS NB_LINES_REQ" + "\r\n" +
                    ",count(*)as NB_LINES_DN" + "\r\n" +
                    ",sum(case when isnull(nbdays_of_delay_not_justified,0)>0 then 1 else 0 end) as NB_LINES_DELAYED " + "\r\n" +
                    ",cast(100.0*sum(case when isnull(nbdays_of_delay_not_justified,0)>0 then 1 else 0 end)/count(*) as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED" + "\r\n" +
                    "from STAT_DISPATCHING_DELAY" + "\r\n" +
                    "where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite " + "\r\n" +
                    "and (@idcriticite=0 or idcriticite=@idcriticite) and (@typeorigine=0 or typeorigine=@typeorigine)--DEVX_09NOV09" + "\r\n" +
                    "and EXCLUDE_PROCESSINGTIME_STAT=0--DEVX_10NOV09" + "\r\n" +
                    "group by idclient,customer_code,customer_name" + "\r\n" +
                    "order by NB_CMD_REQ desc" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "" + "\r\n" +
                    "---------------------------------------" + "\r\n" +
                    "-- STAT_DISPATCHING_DELAY" + "\r\n" +
                    "---------------------------------------" + "\r\n" +
                    "-- Delete :" + "\r\n" +
                    "delete from prefspread where idspread = 2123" + "\r\n" +
                    "delete from spreadcolonne where idspread = 2123" + "\r\n" +
                    "delete from spread where idspread = 2123" + "\r\n" +
                    "" + "\r\n" +
                    "-- Insert :" + "\r\n" +
                    "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 1, 0, 'STAT_DISPATCHING_DELAY', '', 1, 'STAT_DISPATCHING_DELAY', 2123, -1 , getdate() )" + "\r\n" +
                    "" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idcmdclient', 0, 500, 'idcmdclient', 2123, '2123000', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 501, 'idclient', 2123, '2123001', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idsite', 0, 502, 'idsite', 2123, '2123002', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idlgncmdclient', 0, 503, 'idlgncmdclient', 2123, '2123003', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 5, 'CUSTOMER_CODE', 2123, '2123005', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 6, 'CUSTOMER_NAME', 2123, '2123006', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REQ#', 0, 7, 'REQ#', 2123, '2123007', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATE_REQ', 0, 8, 'DATE_REQ', 2123, '2123008', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'CUST_ORDER_DATE', 0, 9, 'CUST_ORDER_DATE', 2123, '2123009', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PRIORITY', 0, 10, 'PRIORITY', 2123, '2123010', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PRIORITY_AUTHORIZED_LEADTIME', 0, 11, 'PRIORITY_AUTHORIZED_LEADTIME', 2123, '2123011', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PN', 0, 12, 'PN', 2123, '2123012', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY_ORDERED', 0, 13, 'QTY_ORDERED', 2123, '2123013', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY_SHIPPED', 0, 14, 'QTY_SHIPPED', 2123, '2123014', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'PARTS_AVAILABLE_SINCE', 0, 15, 'PARTS_AVAILABLE_SINCE', 2123, '2123015', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'SHIPPING_DATE', 0, 17, 'SHIPPING_DATE', 2123, '2123016', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_BEFORE_DISPATCHING', 0, 18, 'NBDAYS_BEFORE_DISPATCHING', 2123, '2123017', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBHOURS_BEFORE_DISPATCHING', 0, 19, 'NBHOURS_BEFORE_DISPATCHING', 2123, '2123018', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REQ_EXPECTED_LEADTIME', 0, 20, 'REQ_EXPECTED_LEADTIME', 2123, '2123020', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'REQ_EXPECTED_SHIPPING_DATE', 0, 21, 'REQ_EXPECTED_SHIPPING_DATE', 2123, '2123021', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'LEADTIME_AVAILABLE_TO_DISPATCH', 0, 22, 'LEADTIME_AVAILABLE_TO_DISPATCH', 2123, '2123022', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_OF_DELAY', 0, 23, 'NBDAYS_OF_DELAY', 2123, '2123023', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 1, 0, 0, 0, 1, 0, 'C', 0, 100, 'D', 'DATEREADYTOSHIP', 0, 16, 'DATEREADYTOSHIP', 2123, '2123024', -1 , getdate() )" + "\r\n" +
                    "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_OF_DELAY_NOT_JUSTIFIED', 0, 24, 'NBDAYS_OF_DELAY_NOT_JUSTIFIED', 2123, '2123025', -1 , getdate() )" + "\r\n" +
                    "go" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER view [dbo].[VPN_LIST_VENDORORDER] " + "\r\n" +
                    "as " + "\r\n" +
                    "select 1 as Ordertype,  * from VPN_LIST_VENDORORDER_REQ" + "\r\n" +
                    "union all" + "\r\n" +
                    "select 2 as Ordertype,* from VPN_LIST_VENDORORDER_RRQ" + "\r\n" +
                    "union all" + "\r\n" +
                    "select 3 as Ordertype,* from VPN_LIST_VENDORORDER_EXC" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER view [dbo].[VPN_LIST_CUSTOMERORDER] " + "\r\n" +
                    "as " + "\r\n" +
                    "select 1 as Ordertype,  * from VPN_LIST_CUSTOMERORDER_REQ" + "\r\n" +
                    "union all" + "\r\n" +
                    "select 2 as Ordertype,* from VPN_LIST_CUSTOMERORDER_RRQ" + "\r\n" +
                    "union all" + "\r\n" +
                    "select 3 as Ordertype,* from VPN_LIST_CUSTOMERORDER_EXC" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER   FUNCTION [dbo].[FC_VLGNCMDCLIENT_CALCULQTEREADYTOSHIP] (@idlgncmdclient\tINT)  " + "\r\n" +
                    "RETURNS decimal(18,6) " + "\r\n" +
                    "AS  " + "\r\n" +
                    "BEGIN " + "\r\n" +
                    "\tRETURN " + "\r\n" +
                    "\t(select isnull(sum(lgnssel.qteuombase),0) from lgnssel" + "\r\n" +
                    "      left join lgnexpclient on lgnexpclient.idlgns=lgnssel.idlgns" + "\r\n" +
                    "      left join vexp_shipdate e on e.idexp=lgnexpclient.idexp" + "\r\n" +
                    "      where lgnexpclient.idlgncmdclient=@idlgncmdclient and (e.shipdate is null)" + "\r\n" +
                    "      and (not e.datereadytoship is null) --DEVX_11MAY2010 : les not ready to ship sont cumulés dans la nouvelle colonne QTEPREPARED" + "\r\n" +
                    "      )" + "\r\n" +
                    "END" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "CREATE FUNCTION [dbo].[FC_VLGNCMDCLIENT_CALCULQTEPREPARED] (@idlgncmdclient\tINT)  " + "\r\n" +
                    "RETURNS decimal(18,6) " + "\r\n" +
                    "AS  " + "\r\n" +
                    "BEGIN " + "\r\n" +
                    "\tRETURN " + "\r\n" +
                    "\t(select isnull(sum(lgnssel.qteuombase),0) from lgnssel" + "\r\n" +
                    "      left join lgnexpclient on lgnexpclient.idlgns=lgnssel.idlgns" + "\r\n" +
                    "      left join vexp_shipdate e on e.idexp=lgnexpclient.idexp" + "\r\n" +
                    "      where lgnexpclient.idlgncmdclient=@idlgncmdclient and (e.shipdate is null)" + "\r\n" +
                    "      and (e.datereadytoship is null) --DEVX_11MAY2010 : les not ready to ship sont cumulés dans la nouvelle colonne QTEPREPARED" + "\r\n" +
                    "      )" + "\r\n" +
                    "END" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "ALTER    VIEW [dbo].[VLGNCMDCLIENT]" + "\r\n" +
                    "AS" + "\r\n" +
                    "select " + "\r\n" +
                    "CASE WHEN ISNULL(LGNCMDCLIENT.IDTIERSORIGINE,0)=0 THEN 0" + "\r\n" +
                    "-- devy05fev2009 : modif  : le count(idlgncmdclient) en dessous etait testé par un isnull" + "\r\n" +
                    "-- ce qui n'est jamais le cas avec un count(0 si rien)" + "\r\n" +
                    "-- donc on test si = 0 et pas si isnull !" + "\r\n" +
                    "--DEVX_11MAY2010 : QTEPREPARED" + "\r\n" +
                    "WHEN typetiersorigine.idtypetiers=1 then case when (select count(idlgncmdclient) from LGNCMDCLIENT as LGNCMDCLIENTINTERSITE where LGNCMDCLIENTINTERSITE.IDLGNORIGINE=LGNCMDCLIENT.IDLGNCMDCLIENT)=0 then 2 ELSE 4 END" + "\r\n" +
                    "when RELATIONTIERS.type='D' then 1" + "\r\n" +
                    "else 3 END AS TYPEORIGINE," + "\r\n" +
                    "(SELECT top 1 case when isnull(idlgncmdfour,0)=0 then 0 else 1 end from VLGNCMDFOUR where VLGNCMDFOUR.idlgncmdclient=LGNCMDCLIENT.idlgncmdclient)as LIENLGNPO," + "\r\n" +
                    "COND.LIBELLE AS COND," + "\r\n" +
                    "TIERSORIGINE.NOM AS NOMTIERS," + "\r\n" +
                    "RELATIONTYPEINTERCHANGE.LIBELLE AS TYPEINTERCHANGE," + "\r\n" +
                    "DEVISCLIENT.IDDEVISCLIENT" + "\r\n" +
                    ",REF.PN AS PN" + "\r\n" +
                    ",REF.TRIM AS TRIMPN" + "\r\n" +
                    ",REF.DANGEREUX" + "\r\n" +
                    ",LGNCMDCLIENT.IDLGNCMDCLIENT as new" + "\r\n" +
                    ",TIERSMANUF.CODE as MANUFACTURER_CODE" + "\r\n" +
                    ",ALTREF.PN AS ALTPN" + "\r\n" +
                    ",REF.UNITCANBESPLIT" + "\r\n" +
                    ",UOMV.LIBELLE AS UOMV" + "\r\n" +
                    ",DESCRIPTION.LIBELLE AS DESCR" + "\r\n" +
                    ",LGNDEVISCLIENT.QTE AS QTEQUOT" + "\r\n" +
                    ",isnull(dbo.[FC_VLGNCMDCLIENT_CALCULQTESHIPPED](LGNCMDCLIENT.idlgncmdclient)*isnull(uompn.valeur,1),0) as QTESHIPPED" + "\r\n" +
                    ",isnull(dbo.[FC_VLGNCMDCLIENT_CALCULQTEREADYTOSHIP](LGNCMDCLIENT.idlgncmdclient)*isnull(uompn.valeur,1),0) as QTEDELIVERED" + "\r\n" +
                    ",isnull(dbo.[FC_VLGNCMDCLIENT_CALCULQTEPREPARED](LGNCMDCLIENT.idlgncmdclient)*isnull(uompn.valeur,1),0) as QTEPREPARED" + "\r\n" +
                    ",dbo.[FC_VLGNCMDCLIENT_CALCULQTETORECEIVEINPO](LGNCMDCLIENT.idlgncmdclient)as QTETORECEIVEINPO" + "\r\n" +
                    ",dbo.[FC_VLGNCMDCLIENT_CALCULQTEBOOKEDTODELIVER](LGNCMDCLIENT.idlgncmdclient)*isnull(uompn.valeur,1) as QTEBOOKEDTODELIVER" + "\r\n" +
                    ",TIERSORIGINE.CODE + ' - ' + TIERSORIGINE.NOM AS ORIGINE" + "\r\n" +
                    ",DEVISCLIENT.NUMDOC AS NUMDOC" + "\r\n" +
                    ",devise.libelle as devise" + "\r\n" +
                    ",LGNCMDCLIENT.*" + "\r\n" +
                    ",CMDCLIENT.IDCLIENT" + "\r\n" +
                    "FROM LGNCMDCLIENT" + "\r\n" +
                    "LEFT JOIN REF ON LGNCMDCLIENT.IDREF = REF.IDREF " + "\r\n" +
                    "LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION " + "\r\n" +
                    "LEFT JOIN LGNDEVISCLIENT ON LGNDEVISCLIENT.IDLGNDEVISCLIENT = LGNCMDCLIENT.IDLGNDEVISCLIENT " + "\r\n" +
                    "LEFT JOIN DEVISCLIENT ON DEVISCLIENT.IDDEVISCLIENT = LGNDEVISCLIENT.IDDEVISCLIENT " + "\r\n" +
                    "LEFT JOIN INCOTERM ON INCOTERM.IDINCOTERM = LGNCMDCLIENT.IDINCOTERM " + "\r\n" +
                    "LEFT JOIN UOM AS UOMV ON UOMV.IDUOM = LGNCMDCLIENT.IDUOMA " + "\r\n" +
                    "LEFT JOIN COND ON COND.IDCOND = LGNCMDCLIENT.IDCOND " + "\r\n" +
                    "LEFT JOIN LGNCMDCLIENT AS LGNCMDCLIENT2 ON LGNCMDCLIENT.IDREFPARENT = LGNCMDCLIENT2.RANG AND LGNCMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT2.IDCMDCLIENT " + "\r\n" +
                    "LEFT JOIN REF AS ALTREF ON ALTREF.IDREF=LGNCMDCLIENT2.IDREF" + "\r\n" +
                    "LEFT JOIN INTERCHANGE ON LGNCMDCLIENT.IDREF = INTERCHANGE.IDREF2 AND INTERCHANGE.IDREF1 = LGNCMDCLIENT2.IDREF " + "\r\n" +
                    "LEFT JoIN RELATIONTYPEINTERCHANGE ON RELATIONTYPEINTERCHANGE.IDRELATION = INTERCHANGE.IDRELATION " + "\r\n" +
                    "LEFT JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT=LGNCMDCLIENT.IDCMDCLIENT" + "\r\n" +
                    "LEFT JOIN TIERS AS TIERSORIGINE ON TIERSORIGINE.IDTIERS=LGNCMDCLIENT.IDTIERSORIGINE" + "\r\n" +
                    "LEFT JOIN TIERS AS TIERSMANUF ON TIERSMANUF.IDTIERS=ref.IDFABRICANT" + "\r\n" +
                    "LEFT JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS1=CMDCLIENT.IDSITE and RELATIONTIERS.IDTIERS2=LGNCMDCLIENT.IDTIERSORIGINE" + "\r\n" +
                    "LEFT JOIN TIERSTYPETIERS as typetiersorigine ON typetiersorigine.IDTIERS = TIERSORIGINE.IDTIERS AND (typetiersorigine.idtypetiers=5 or typetiersorigine.idtypetiers=1)" + "\r\n" +
                    "left join uompn on uompn.iduom=lgncmdclient.iduomv and uompn.idref=lgncmdclient.idref" + "\r\n" +
                    "left join devise on devise.iddevise = lgncmdclient.iddevisev" + "\r\n" +
                    "GO" + "\r\n" +
                    "" + "\r\n" +
                    "select * into bak_spreadcolonne110510 from spreadcolonne" + "\r\n" +
                    "select * into bak_prefspread110510 from prefspread" + "\r\n" +
                    "go" + "\r\n" +
                    "" + "\r\n" +
                    "update spreadcolonne set rangdefaut = rangdefaut+1 where idspread = 47 and rangdefaut >= 8" + "\r\n" +
                    "insert into spreadcolonne values (47035, 47, null, 'Header_QtyPrepared', 8, null, 'QTEPREPARED'" + "\r\n" +
                    ", '', 0, 1, null, null, null, null, null, null, null, null, null, null, null, null, null, null, null)" + "\r\n" +
                    "go" + "\r\n" +
                    "" + "\r\n" +
                    "update prefspread set rang = rang+1 where rang >= 8 and idcolonne in (select idcolonne from spreadcolonne where idspread = 47)" + "\r\n" +
                    "insert into prefspread select idutilisateur, 47035, 8, 1, null, 'ASC', null, null, null from utilisateur" + "\r\n" +
                    "go" + "\r\n" +
                    "" + "\r\n" +
                    "" + "\r\n" +
                    "" + "\r\n" +
                    "insert into versionbdd values ('2.6.0.0', getdate())" + "\r\n";


                // Passes the complete script built above to parseStringAndUpdate in a single call,
                // with no error handling in this method around it. Whatever that call does on a
                // failing batch decides whether the later statements, including the final
                // versionbdd insert, run at all.
                parseStringAndUpdate(c);

            }
    }
}
