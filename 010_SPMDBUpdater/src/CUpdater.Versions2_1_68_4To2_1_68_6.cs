using System.Windows.Forms;


using System.Data.SqlClient;
 

namespace SPM_DBUpdater
{
public partial class CUpdater
{
    #region 2.1.68.6
    /// <summary>
    /// Corrige la proc de calcul des réappro
    /// </summary>
    private void updateVersion2_1_68_6()
    {
        // The procedure first empties STAT_REAPPRO_TEMPO, so the table holds only the latest
        // call's rows. It then builds one row per reference from exit lines (lgnssel) shipped on
        // or after @datedebutperiode from @IDDEPOT and linked to a customer order line. A zero in
        // @IDFAMILLE, @IDCUSTOMER, @IDVENDOR or @IDMANUFACTURER turns that filter off. A nonzero
        // @IDVENDOR keeps only references with at least one catalogue row for that vendor. Stock
        // is summed from lgnedispo for the depot, and is 0 when there is none. Open supplier lines
        // are split by idstatut: 33 and 34 go to QTECOMMANDE, below 33 to QTEPRECOMMANDE.
        string sSQL = @"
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
--MARC 20FEV09: les prix sont faux mais le calcul avec les convertion est trop long !
--,SUM(isnull(LGNSSEL.QTE,0)*dbo.ConversionDevise(LGNcmdclient.prixunitv,LGNcmdclient.iddevisev,2,exp.dateexp,0))/isnull(sum(isnull(LGNSSEL.QTE,0)),9999999999) as SELLUNITPRICE
,SUM(LGNcmdclient.prixunitv) as SELLUNITPRICE
-------------------
--MARC 20FEV09: les prix sont faux mais le calcul avec les convertion est trop long !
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
--MARC 20FEV09: les prix sont faux mais le calcul avec les convertion est trop long !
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
go        

insert into versionbdd values ('2.1.68.6', getdate())
print 'Fin de la mise à jour de la base version 2.1.68.6'
go
        ";

        // In that script, the DISPO order totals keep only supplier lines with no idlgncmdclient,
        // and any line whose supplier has a depot row is left out. Last vendor, price and lead
        // time come from the most recent receipt in the depot that is linked to a supplier order.
        // In QTEACOMMANDER, both branches subtract the same available total, so in effect it
        // compares QTESORTIE*ratio with qtereappro. Example with 5+3 available, ratio 0.5 and
        // qtereappro 30: 40 exits give 12 against 22, so 22 is ordered. 100 exits give 42; 42+.5
        // becomes 42, because the int cast truncates. The go after end keeps the version insert
        // out of the procedure.
        parseStringAndUpdate(sSQL);
    }
    #endregion 

    #region 2.1.68.5
    /// <summary>
    /// Ajout d'un spread VPN_HISTORY qui globalise toutes les entrees et sorties d'une reference
    /// </summary>
    private void updateVersion2_1_68_5()
    {
        // The three deletes clear any earlier rows for 2105, so the script can be replayed without
        // duplicate rows. The preference and column rows are deleted before the SPREAD row itself.
        // The new SPREAD row is read-only (READONLY 1), is not a procedure (ISPROC 0), and reads
        // VPN_HISTORY under the same name. Every inserted row is stamped with USER -1 and the
        // current date.
        string sSQL = @"

delete from prefspread where idspread = 2105
delete from spreadcolonne where idspread = 2105
delete from spread where idspread = 2105

insert into SPREAD (ISPROC, READONLY, FIXE, NEW, NOMVUE, NOMTABLE, NOM, IDSPREAD, ISOBJET, [USER] , [DATE] ) values (0, 1, 0, 2105, 'VPN_HISTORY', '', 'VPN_HISTORY', 2105, 0, -1 , getdate() )

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDREF', 0, 500, 'IDREF', 2105, '2105000', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDSITE', 0, 501, 'IDSITE', 2105, '2105001', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDDEPOT', 0, 502, 'IDDEPOT', 2105, '2105002', -1 , getdate() )
insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'C', 0, 25, 'I', 'ENTREE', 0, 3, 'ENTREE', 2105, '2105003', -1 , getdate() )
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
go



insert into versionbdd values ('2.1.68.5', getdate())
print 'Fin de la mise à jour de la base version 2.1.68.5'
go
";
        // The script defines 18 columns, with ids 2105000 to 2105017. IDREF, IDSITE, IDDEPOT, IDIO
        // and IDCMD are hidden by default and marked private, with ranks from 500 up. The visible
        // columns take ranks 3 and 6 to 17. DATEHISTORY, of type D, sits at rank 7, between DEPOT
        // and TYPELGN. ENTREE is a narrow, centred column of type I.
        parseStringAndUpdate(sSQL);
    }
    #endregion 

    #region 2.1.68.4
    /// <summary>
    /// Enregistre la version 2.1.68.4 sans modification de structure
    /// </summary>
    private void updateVersion2_1_68_4() 
    { 
        // Apart from the version insert and the print, every line of this script is a T-SQL
        // comment, so the database structure is left unchanged.
        string sSQL = @"
-- version  2.1.68.4
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		insert into exclusivite_client select c.idtiers, s.idtiers from infosclient c
--		cross join infossite s
--	end
--go

insert into versionbdd values ('2.1.68.4', getdate())
print 'Fin de la mise à jour de la base version 2.1.68.4'
";
        parseStringAndUpdate(sSQL);
    }
    #endregion
}
}
