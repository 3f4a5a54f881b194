/*
 * Brings a database forward one version at a time until the version stored in its versionbdd table
 * equals the target that getLastVersion returns. Update loops on isNewVersion, which reads the row
 * with the latest bdddate into m_versionBDD. DoUpdate then picks the one step script that moves
 * that version to the next, and each script ends by inserting the new version's row, which is what
 * lets the loop advance. Each step runs in its own transaction on the shared CDBAccess and is
 * rolled back and rethrown on failure. Scripts are T-SQL text that parseStringAndUpdate splits on
 * GO lines and sends batch by batch.
 */
using System;
using AMS_DBTools;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        /// <summary>
        /// Current database version as last read by isNewVersion. DoUpdate switches on it, so it is
        /// only meaningful after isNewVersion has run in the same loop pass.
        /// </summary>
        private string m_versionBDD;

        /// <summary>
        /// The database being stepped, handed over by CTitaniumDB.
        /// </summary>
        private CDBAccess m_dba;

        /// <summary>
        /// The connection is not opened here; isNewVersion and Update open and close it around each
        /// use.
        /// </summary>
        public CUpdater(CDBAccess dba)
        {
            m_dba = dba;
        }

        public void Update()
        {
            // isNewVersion opens and closes the base itself, so the version is read before this
            // pass's transaction begins.
            while (isNewVersion())
            {
                m_dba.openBase();
                // The transaction is stored on m_dba and is begun before DoUpdate, so every batch
                // of a step belongs to one unit of work, including the step's closing versionbdd
                // insert.
                m_dba.transaction = m_dba.connection.BeginTransaction();
                try
                {
                    // An unhandled version makes DoUpdate throw here, so the empty transaction is
                    // rolled back and the exception leaves Update.
                    DoUpdate();
                    m_dba.transaction.Commit();
                }
                catch (Exception e)
                {
                    // Rolling back also removes the new versionbdd row, so the database stays at
                    // the version it had before this step, and no later step runs because the
                    // exception is rethrown.
                    m_dba.transaction.Rollback();
                    throw e;
                }
                finally
                {
                    // The connection is closed after both commit and rollback, ready for the next
                    // isNewVersion call to open it again.
                    m_dba.closeBase();
                }
            }
        }

        public bool isNewVersion()
        {
            string _requete;

            // on récupère la derniere version déclarée
            string _lastVersion = getLastVersion();

            // on rècupère dans la base la version identifiée par la date la plus récente
            _requete = "select top 1 bddversion from versionbdd order by bdddate desc";

            // The base is opened and closed around this single read, separately from Update's
            // transaction.
            m_dba.openBase();
            // The latest row by bdddate is taken as the current version, so two rows with the same
            // date leave the choice to the server. ToString fails with a null reference if the
            // query returns null.
            m_versionBDD = m_dba.executeRequeteSelectUnique(_requete, -1).ToString();
            m_dba.closeBase();

            // Equals compares the strings exactly, so the versions must match character for
            // character.
            return !m_versionBDD.Equals(_lastVersion);
        }

        /// <summary>
        /// GO is a separator for client tools, not a T-SQL statement, so the script is cut into
        /// batches here. This also matters because ALTER VIEW must be the only statement in its
        /// batch.
        /// </summary>
        private void parseStringAndUpdate(string requete)
        {
            string[] separators;
            string[] _requetes;

            // Only a GO written in all capitals or all lower case at the start of a line splits
            // the script; the text after it on that line stays at the head of the next piece.
            separators = new string[2] { "\nGO", "\ngo" };
            // Empty pieces are dropped, so two separators in a row do not send an empty batch. The
            // header of commented lines before the first GO is still sent as a batch of its own.
            _requetes = requete.Split(separators, StringSplitOptions.RemoveEmptyEntries);

            // Batches run in script order, so a column added by one batch exists when a later
            // batch's view refers to it.
            foreach (string str in _requetes)
            {
                m_dba.executeRequeteAction(str, -1);
            }
        }

        /// <summary>
        /// This is the target version. The loop in Update stops when the database reaches this
        /// string.
        /// </summary>
        private string getLastVersion()
        {
            return "2.6.1.3";
        }

        /// <summary>
        /// Each case maps the stored version to the step that produces the next version, and that
        /// step records the new version itself.
        /// </summary>
        private void DoUpdate()
        {
            // A case label must equal m_versionBDD exactly, because the match is an exact string
            // comparison.
            switch (m_versionBDD)
            {
                // A case left as a comment names a step that is not in the sources: that version falls to default.
                case "2.6.1.2": updateVersion2_6_1_3(); break;
                case "2.6.1.1": updateVersion2_6_1_2(); break;
                case "2.6.1.0": updateVersion2_6_1_1(); break;
                // case "2.6.0.3": updateVersion2_6_1_0(); break;
                case "2.6.0.0": updateVersion2_6_0_3(); break;
                case "2.5.0.0": updateVersion2_6_0_0(); break;
                // case "2.4.0.0": updateVersion2_5_0_0(); break;
                // case "2.3.1.3": updateVersion2_4_0_0(); break;
                // case "2.3.1.0": updateVersion2_3_1_3(); break;
                // case "2.2.7.1": updateVersion2_3_1_0(); break;
                // case "2.2.7.0": updateVersion2_2_7_1(); break;
                // case "2.2.6.2": updateVersion2_2_7_0(); break;
                case "2.2.6.0": updateVersion2_2_6_2(); break;
                // case "2.2.5.4": updateVersion2_2_6_0(); break;
                case "2.2.5.3": updateVersion2_2_5_4(); break;
                case "2.2.5.0": updateVersion2_2_5_3(); break;
                case "2.2.4.4": updateVersion2_2_5_0(); break;
                // case "2.2.4.2": updateVersion2_2_4_4(); break;
                // case "2.2.4.0": updateVersion2_2_4_2(); break;
                // case "2.2.3.1": updateVersion2_2_4_0(); break;
                case "2.2.3.0": updateVersion2_2_3_1(); break;
                case "2.2.2.0": updateVersion2_2_3_0(); break;
                case "2.2.1.0": updateVersion2_2_2_0(); break;
                // case "2.2.0.92": updateVersion2_2_1_0(); break;
                case "2.2.0.91": updateVersion2_2_0_92(); break;
                case "2.2.0.8": updateVersion2_2_0_91(); break;
                // case "2.2.0.5": updateVersion2_2_0_8(); break;
                case "2.2.0.4": updateVersion2_2_0_5(); break;
                case "2.2.0.0": updateVersion2_2_0_4(); break;
                // case "2.1.73.16": updateVersion2_2_0_0(); break;
                case "2.1.73.15": updateVersion2_1_73_16(); break;
                // case "2.1.73.12": updateVersion2_1_73_15(); break;
                // case "2.1.73.11": updateVersion2_1_73_12(); break;
                case "2.1.73.10": updateVersion2_1_73_11(); break;
                // case "2.1.73.6": updateVersion2_1_73_10(); break;
                // case "2.1.73.0": updateVersion2_1_73_6(); break;
                // case "2.1.72.7": updateVersion2_1_73_0(); break;
                case "2.1.72.6": updateVersion2_1_72_7(); break;
                case "2.1.72.5": updateVersion2_1_72_6(); break;
                // case "2.1.72.4": updateVersion2_1_72_5(); break;
                case "2.1.72.3": updateVersion2_1_72_4(); break;
                case "2.1.72.2": updateVersion2_1_72_3(); break;
                case "2.1.72.1": updateVersion2_1_72_2(); break;
                // case "2.1.72.0": updateVersion2_1_72_1(); break;
                // case "2.1.71.3": updateVersion2_1_72_0(); break;
                // case "2.1.71.0": updateVersion2_1_71_3(); break;
                // case "2.1.70.8": updateVersion2_1_71_0(); break;
                case "2.1.70.6": updateVersion2_1_70_8(); break;
                case "2.1.70.5": updateVersion2_1_70_6(); break;
                case "2.1.70.4": updateVersion2_1_70_5(); break;
                case "2.1.70.1": updateVersion2_1_70_4(); break;
                // case "2.1.70.0": updateVersion2_1_70_1(); break;
                // case "2.1.69.3": updateVersion2_1_70_0(); break;
                case "2.1.69.0": updateVersion2_1_69_3(); break;
                case "2.1.68.6": updateVersion2_1_69_0(); break;
                case "2.1.68.5":
                case "2.1.64.0": updateVersion2_1_68_6(); break;
                case "2.1.68.4": updateVersion2_1_68_5(); break;
                case "2.1.68.3": updateVersion2_1_68_4(); break;
                // case "2.1.68.0":
                // case "2.1.68.2": updateVersion2_1_68_3(); break;

                default:
                    // Reached for any stored version with no case, including the target itself.
                    // Update only calls this when the stored version differs from the target.
                    throw (new Exception("CUpdater_version.DoUpdate : version '" + m_versionBDD + "' non géré."));
            }
        }

        private void updateVersion2_6_1_3()
        {
            // In the view, MANUFACTURER becomes 1 when the tiers has any cattiers row in the
            // listed categories, replacing the single-category join left commented out. REPAIRSHOP
            // is 1 when a category 19 row exists. The inner join on TIERSTYPETIERS with
            // idtypetiers = 1 keeps only vendors that have that type row.
            string _requete = @"-- version  2.6.1.3
--if ((select valeur from const where nom = 'spm_distribution') = 1 EVMERIX ou 2 ELRIVIO)
--	begin
--		TODO
--	end
GO

ALTER view [dbo].[VCACHE_VENDOR]
as
select tiers.idtiers, tiers.nom, tiers.code
,cast (case when catREPAIRSHOP.idtiers is null then 0 else 1 end as bit)  as REPAIRSHOP
--,cast (case when catMANUFACTURER.idtiers is null then 0 else 1 end as bit)  as MANUFACTURER
,cast(case when (select count (idtiers) from cattiers where cattiers.idtiers=tiers.idtiers and cattiers.idcategorie in (3,4,17,18,25, 29))>0 then 1 else 0 end as bit)as MANUFACTURER
from infosfour
left join tiers on tiers.idtiers = infosfour.idtiers
left join cattiers as catREPAIRSHOP on catREPAIRSHOP.idtiers = tiers.idtiers and catREPAIRSHOP.idcategorie=19
--alain07juin2010
--il faut eliminer les site qui ne son tpas assume as vendor
join TIERSTYPETIERS t on t.idtiers = infosfour.idtiers and t.idtypetiers = 1
go

insert into versionbdd values ('2.6.1.3', getdate())
";
            // Runs the batches inside the transaction that Update opened.
            parseStringAndUpdate(_requete);
        }

        private void updateVersion2_6_1_2()
        {
            // packinglist gets its NUMDOC column before VPACKINGLIST is altered, so the view's p.*
            // picks the column up. The FORMAT and FORMATTYPECOMPTEUR inserts run only when const
            // spm_distribution is 1 or 2, so any other value inserts neither set. Each
            // FORMATTYPECOMPTEUR row's second value matches a FORMAT id inserted just above it.
            // These inserts list no columns, so they depend on each table's column order.
            string _requete = @"-- version  2.6.1.2
--if ((select valeur from const where nom = 'spm_distribution') = 1 EVMERIX ou 2 ELRIVIO)
--	begin
--		TODO
--	end
GO
ALTER view [dbo].[VLGNEXPCLIENT_PKG]
as
/*
select top 10 * from VLGNEXPCLIENT_PKG where REFCLIENT is not null
*/

select lexp.IDLGNEXPCLIENT,lexp.IDEXP, exp.idpackinglist
,lexp.NUMEROPACKAGE
,fac.NUMDOC as INVOICE_NUMBER
,REF.PN
,d.LIBELLE as [DESCRIPTION]
--Alain_12avr10
--item = varchar contenant des int. pour que le tri colonne marche,
--on transforme la chaine pour qu'elle fasse 6 characteres, rempli d'espaces à droite
--ainsi le tri marche
--,lcmd.Item
, RIGHT('      ' + lcmd.Item, 6) as Item
,cast (0 as int) as PkgItem --construit dynamiquement
,lgns.QTE
,UOM.LIBELLE as UOM
,lexp.POIDSNET
,lexp.POIDSNETTOTAL
/*,REF.POIDS as POIDSNET
REF.POIDS*lgns.QTE as POIDSNETTOTAL
,REF.IDUNITEPOIDS*/
,mnf.NOM as MANUFACTURER
,ppo.LIBELLE as PAYS_ORIGIN
,pmnf.LIBELLE as PAYS_MANUFACTURER
,lcmd.QTE as QTE_ORDERED
,uomv.LIBELLE as UOM_ORDERED
,0 as BACKORDER
,lgne.DATEPEREMPTION as EXPIRYDATE
,cmd.REFCLIENT
,EXP.NUMDOC as DN_NUMDOC
,case when not(isnull(lgne.SN,'')='') then lgne.SN else LGNE.BN end as SNBN
from lgnexpclient lexp
left join LGNCMDCLIENT lcmd on lcmd.IDLGNCMDCLIENT=lexp.IDLGNCMDCLIENT
left join CMDCLIENT cmd on cmd.IDCMDCLIENT=lcmd.IDCMDCLIENT
left join UOM uomv on uomv.IDUOM=lcmd.IDUOMV
left join lgns on lgns.IDLGNS= lexp.idlgns
left join REF on REF.IDREF=lgns.IDREF
LEFT join TIERS mnf on mnf.IDTIERS=REF.IDFABRICANT
LEFT join COORD cmnf on cmnf.idtype=1 and cmnf.IDTIERS=REF.IDFABRICANT
LEFT join PAYS pmnf on pmnf.IDPAYS=cmnf.IDPAYS
left join [DESCRIPTION] d on d.IDDESCRIPTION=REF.IDDESCRIPTION
left join lgnfacture lfac2 on lfac2.idlgn=lexp.idlgns and lfac2.idfacture in (select idfacture from facture where idtypefacture=1) -- PAUL_18MAY2010 : pour résoudre le pb des ligne de factures fournisseurs qui se melent
left join FACTURE fac on fac.IDFACTURE=lfac2.idfacture and fac.idTypeFacture=1 --PAUL_18MAY2010 : Seule la trace de la facture client (même pas la CN) nous interresse
left join lgnfacture lfac on lfac.idlgn=lexp.idlgns and lfac.IDFACTURE=fac.IDFACTURE-- PAUL_18MAY2010 : pour résoudre le pb des ligne de factures fournisseurs qui se melent
left join UOM on uom.IDUOM=lgns.IDUOM
left join ES on ES.IDLGNS=lgns.IDLGNS
left join lgne on lgne.IDLGNE=ES.IDLGNE
left join lgncmdfour lpo on lpo.IDLGNCMDFOUR=lgne.IDLGNCMDFOUR
left join INFOSCMDFOUR ipo on ipo.IDCMDFOUR=lpo.IDCMDFOUR
left join PAYS ppo on ppo.IDPAYS=ipo.FIDPAYS
left join EXP on exp.IDEXP = lexp.IDEXP
where (lfac2.IDLGNFACTURE is null or lfac2.IDLGNFACTURE=lfac.IDLGNFACTURE) -- PAUL_20MAY2010 : pour résoudre le pb des ligne de factures fournisseurs qui se melent
GO

------ Numdoc dans packinglist
alter table packinglist add NUMDOC varchar(1000)
go

ALTER view [dbo].[VPACKINGLIST]
as
select p.*
, u.PRENOM + ' ' + u.NOM as USER_CREATEUR
, (select top 1 idclient from VEXP where IDPACKINGLIST=p.ID) as IDCLIENT
, (select top 1 idsite from VEXP where IDPACKINGLIST=p.ID) as IDSITE
from PACKINGLIST p
left join UTILISATEUR u on u.IDUTILISATEUR = p.IDUSER_CREATEUR
go

insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('', 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'NUMDOC', 0, 18, 'NUMDOC', 2155, '2155018', -1 , getdate() )
go

insert into SOUSTYPEDOC values (19,1,null, 'BD_PackingList', null, null, 'PKG-')
go

if ((select valeur from const where nom = 'spm_distribution') = 1)
begin
	insert into FORMAT values (108, 1, 3, 19, 'Packing list Toulouse - France',1,72,GETDATE())
	insert into FORMAT values (109, 1, 2, 19, 'Packing list Cape Town - South Africa',1,72,GETDATE())
	insert into FORMAT values (110, 1, 8252, 19, 'Packing list Johannesburg - South Africa',1,72,GETDATE())
	insert into FORMAT values (111, 1, 16, 19, 'Packing list Singapore - Singapore',1,72,GETDATE())
	insert into FORMAT values (112, 1, 15, 19, 'Packing list Ho Chi Minh City (Saigon) - Vietnam',1,72,GETDATE())

	insert into FORMATTYPECOMPTEUR values (205, 108, 1, 0, 'TLS', 'TLS', null, null, 72, GETDATE())
	insert into FORMATTYPECOMPTEUR values (206, 108, 2, 1, '0', '0', 1, 6, 72, GETDATE())

	insert into FORMATTYPECOMPTEUR values (207, 109, 1, 0, 'CPT', 'CPT', null, null, 72, GETDATE())
	insert into FORMATTYPECOMPTEUR values (208, 109, 2, 1, '0', '0', 1, 6, 72, GETDATE())

	insert into FORMATTYPECOMPTEUR values (209, 110, 1, 0, 'JNB', 'JNB', null, null, 72, GETDATE())
	insert into FORMATTYPECOMPTEUR values (210, 110, 2, 1, '0', '0', 1, 6, 72, GETDATE())

	insert into FORMATTYPECOMPTEUR values (211, 111, 1, 0, 'SIN', 'SIN', null, null, 72, GETDATE())
	insert into FORMATTYPECOMPTEUR values (212, 111, 2, 1, '0', '0', 1, 6, 72, GETDATE())

	insert into FORMATTYPECOMPTEUR values (213, 112, 1, 0, 'SGN', 'SGN', null, null, 72, GETDATE())
	insert into FORMATTYPECOMPTEUR values (214, 112, 2, 1, '0', '0', 1, 6, 72, GETDATE())
end

if ((select valeur from const where nom = 'spm_distribution') = 2)
begin
	insert into FORMAT values (65, 1, 1, 19, 'Standard ELRIVIO Packing list',1,72,GETDATE())
	insert into FORMAT values (66, 1, 2, 19, 'Standard Valnotix Packing list',1,72,GETDATE())
	insert into FORMAT values (67, 1, 3, 19, 'Standard PELLAFEN Packing list',1,72,GETDATE())
	insert into FORMAT values (68, 1, 4, 19, 'Standard Altetra Packing list',1,72,GETDATE())

	insert into FORMATTYPECOMPTEUR values (129, 65, 1, 0, 'ELRIVIO', 'ELRIVIO', null, null, 72, GETDATE())
	insert into FORMATTYPECOMPTEUR values (130, 65, 2, 1, '0', '0', 1, 6, 72, GETDATE())

	insert into FORMATTYPECOMPTEUR values (131, 66, 1, 0, 'MGL', 'MGL', null, null, 72, GETDATE())
	insert into FORMATTYPECOMPTEUR values (132, 66, 2, 1, '0', '0', 1, 6, 72, GETDATE())

	insert into FORMATTYPECOMPTEUR values (133, 67, 1, 0, 'PELLAFEN', 'PELLAFEN', null, null, 72, GETDATE())
	insert into FORMATTYPECOMPTEUR values (134, 67, 2, 1, '0', '0', 1, 6, 72, GETDATE())

	insert into FORMATTYPECOMPTEUR values (135, 68, 1, 0, 'EVMERIX', 'EVMERIX', null, null, 72, GETDATE())
	insert into FORMATTYPECOMPTEUR values (136, 68, 2, 1, '0', '0', 1, 6, 72, GETDATE())
end
go

insert into versionbdd values ('2.6.1.2', getdate())
";
            // If any batch fails, Update rolls back the whole step, including the new packinglist
            // column.
            parseStringAndUpdate(_requete);
        }
        private void updateVersion2_6_1_1()
        {
            // RIGHT('      ' + Item, 6) adds spaces on the left and keeps the last six characters,
            // so numbers held as text sort in numeric order. For example, '9' becomes '     9' and
            // '12' becomes '    12', so 9 sorts before 12. An Item longer than six characters
            // keeps only its last six. In the filter, the where clause keeps rows with no customer
            // invoice line, or rows whose line belongs to the joined customer invoice.
            string _requete = @"-- version  2.6.1.1
--if ((select valeur from const where nom = 'spm_distribution') = 1 EVMERIX ou 2 ELRIVIO)
--	begin
--		TODO
--	end
GO
ALTER view [dbo].[VLGNEXPCLIENT_PKG]
as
/*
select top 10 * from VLGNEXPCLIENT_PKG where REFCLIENT is not null
*/

select lexp.IDLGNEXPCLIENT,lexp.IDEXP, exp.idpackinglist
,lexp.NUMEROPACKAGE
,fac.NUMDOC as INVOICE_NUMBER
,REF.PN
,d.LIBELLE as [DESCRIPTION]
--Alain_12avr10
--item = varchar contenant des int. pour que le tri colonne marche,
--on transforme la chaine pour qu'elle fasse 6 characteres, rempli d'espaces à droite
--ainsi le tri marche
--,lcmd.Item
, RIGHT('      ' + lcmd.Item, 6) as Item
,cast (0 as int) as PkgItem --construit dynamiquement
,lgns.QTE
,UOM.LIBELLE as UOM
,lexp.POIDSNET
,lexp.POIDSNETTOTAL
/*,REF.POIDS as POIDSNET
REF.POIDS*lgns.QTE as POIDSNETTOTAL
,REF.IDUNITEPOIDS*/
,mnf.NOM as MANUFACTURER
,ppo.LIBELLE as PAYS_ORIGIN
,pmnf.LIBELLE as PAYS_MANUFACTURER
,lcmd.QTE as QTE_ORDERED
,uomv.LIBELLE as UOM_ORDERED
,0 as BACKORDER
,lgne.DATEPEREMPTION as EXPIRYDATE
,cmd.REFCLIENT
,EXP.NUMDOC as DN_NUMDOC
,case when not(isnull(lgne.SN,'')='') then lgne.SN else LGNE.BN end as SNBN
from lgnexpclient lexp
left join LGNCMDCLIENT lcmd on lcmd.IDLGNCMDCLIENT=lexp.IDLGNCMDCLIENT
left join CMDCLIENT cmd on cmd.IDCMDCLIENT=lcmd.IDCMDCLIENT
left join UOM uomv on uomv.IDUOM=lcmd.IDUOMV
left join lgns on lgns.IDLGNS= lexp.idlgns
left join REF on REF.IDREF=lgns.IDREF
LEFT join TIERS mnf on mnf.IDTIERS=REF.IDFABRICANT
LEFT join COORD cmnf on cmnf.idtype=1 and cmnf.IDTIERS=REF.IDFABRICANT
LEFT join PAYS pmnf on pmnf.IDPAYS=cmnf.IDPAYS
left join [DESCRIPTION] d on d.IDDESCRIPTION=REF.IDDESCRIPTION
left join lgnfacture lfac2 on lfac2.idlgn=lexp.idlgns and lfac2.idfacture in (select idfacture from facture where idtypefacture=1) -- PAUL_18MAY2010 : pour résoudre le pb des ligne de factures fournisseurs qui se melent
left join FACTURE fac on fac.IDFACTURE=lfac2.idfacture and fac.idTypeFacture=1 --PAUL_18MAY2010 : Seule la trace de la facture client (même pas la CN) nous interresse
left join lgnfacture lfac on lfac.idlgn=lexp.idlgns and lfac.IDFACTURE=fac.IDFACTURE-- PAUL_18MAY2010 : pour résoudre le pb des ligne de factures fournisseurs qui se melent
left join UOM on uom.IDUOM=lgns.IDUOM
left join ES on ES.IDLGNS=lgns.IDLGNS
left join lgne on lgne.IDLGNE=ES.IDLGNE
left join lgncmdfour lpo on lpo.IDLGNCMDFOUR=lgne.IDLGNCMDFOUR
left join INFOSCMDFOUR ipo on ipo.IDCMDFOUR=lpo.IDCMDFOUR
left join PAYS ppo on ppo.IDPAYS=ipo.FIDPAYS
left join EXP on exp.IDEXP = lexp.IDEXP
where (lfac2.IDLGNFACTURE is null or lfac2.IDLGNFACTURE=lfac.IDLGNFACTURE) -- PAUL_20MAY2010 : pour résoudre le pb des ligne de factures fournisseurs qui se melent
GO


insert into versionbdd values ('2.6.1.1', getdate())
";
            parseStringAndUpdate(_requete);
        }
    }
}
