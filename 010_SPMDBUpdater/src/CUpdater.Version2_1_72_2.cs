/*
 * Assembles one T-SQL upgrade script as a string and passes it to parseStringAndUpdate. The script
 * first builds the sales statistics: a permanent scratch table, TEMPO_NBPARCORMERCIALPARMOIS; two
 * functions that map a customer order to its quote; twelve procedures that each insert month,
 * grouping-key and count or rate rows into that table; and STAT_SALES_ANALYSIS, which purges the
 * table, runs one of them and pivots the rows into JAN to DEC plus TOTAL. It then alters and
 * creates the delay views and per-customer procedures, each view after those it selects from.
 * Finally it rebuilds grid layout rows for idspread 2117 to 2132 and stamps the version.
 */
using System.Data.SqlClient;
using AMS_DBTools;

namespace SPM_DBUpdater
{
    public partial class CUpdater
    {
        #region 2.1.72.2

        private void updateVersion2_1_72_2()
        {

            // Rate procedures compute NB as 100*sum(...)/count(...) in integer arithmetic into an
            // int column, so the result truncates: 2 ordered quotes out of 3 store 66, not 66.7 or
            // 67.
            string strSql = "\r\n-- version  2.1.72.2\r\n" +
                "--if ((select valeur from const where nom = 'spm_distribution') = 1 EVMERIX ou 2 ELRIVIO)\r\n" +
                "--\tbegin\r\n" +
                "--\t\tinsert into exclusivite_client select c.idtiers, s.idtiers from infosclient c\r\n" +
                "--\t\tcross join infossite s\r\n" +
                "--\tend\r\n" +
                "--go\r\n\r\n" +

                "-- PAUL\r\n\r\n" +

                "CREATE TABLE [dbo].[TEMPO_NBPARCORMERCIALPARMOIS](\r\n" +
                "\t[MOIS] int NULL,\r\n" +
                "\tOPERATEUR varchar(1000) NULL,\r\n" +
                "\t[nb] int NULL,\r\n" +
                ") ON [PRIMARY]\r\n" +
                "GO\r\n\r\n" +

                "CREATE function [dbo].[GET_IDDEVISCLIENT_FROM_IDCMDCLIENT] (@idcmdclient as int)\r\n" +
                "returns int\r\n" +
                "as\r\n" +
                "begin\r\n" +
                "\treturn(select top 1 ld.iddevisclient\r\n" +
                "\tfrom lgncmdclient lc\r\n" +
                "\tleft join lgndevisclient ld on ld.idlgndevisclient=lc.idlgndevisclient\r\n" +
                "\twhere lc.idcmdclient=@idcmdclient and (not ld.iddevisclient is null))\r\n" +
                "end\r\n" +
                "GO\r\n\r\n\r\n" +


                "CREATE function [dbo].[GET_OPERATEUR_FROM_IDCMDCLIENT] (@idcmdclient as int)\r\n" +
                "returns varchar(1000)\r\n" +
                "as\r\n" +
                "begin\r\n" +
                "\treturn(select top 1 d.operateur\r\n" +
                "\tfrom lgncmdclient lc\r\n" +
                "\tleft join lgndevisclient ld on ld.idlgndevisclient=lc.idlgndevisclient\r\n" +
                "\tleft join devisclient d on d.iddevisclient=ld.iddevisclient\r\n" +
                "\twhere lc.idcmdclient=@idcmdclient and (not ld.iddevisclient is null))\r\n" +
                "end\r\n" +
                "GO\r\n\r\n" +  

                "---------------------------------------------\r\n" +
                "--       NB QUOTE PAR OPERATEUR\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_QTN_PAROPERATEUR]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select month(datedevis) as MOIS\r\n" +
                ",operateur\r\n" +
                ",isnull(count(iddevisclient),0) as NB\r\n" +
                "from devisclient d\r\n" +
                "where year(datedevis)=@annee and (@site=0 or idsite=@site) and d.idstatut>=4\r\n" +
                "group by month(datedevis),operateur\r\n" +
                "end\r\n" +
                "GO\r\n\r\n" +


                "---------------------------------------------\r\n" +
                "--       NB QUOTE PAR CUSTOMER\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_QTN_PARCUSTOMER]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select month(datedevis) as MOIS\r\n" +
                ",vtiers.codename\r\n" +
                ",isnull(count(iddevisclient),0) as NB\r\n" +
                "from devisclient d\r\n" +
                "left join vtiers on vtiers.idtiers=d.idclient\r\n" +
                "where year(datedevis)=@annee and (@site=0 or idsite=@site) and d.idstatut>=4\r\n" +
                "group by month(datedevis),vtiers.codename\r\n" +
                "end\r\n" +
                "GO\r\n\r\n\r\n" +


                "---------------------------------------------\r\n" +
                "--       NB ITEM QUOTE PAR OPERATEUR\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_QTN_ITEMSPAROPERATEUR]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select month(datedevis) as MOIS\r\n" +
                ",operateur\r\n" +
                ",isnull(count(l.idlgndevisclient),0) as NB\r\n" +
                "from lgndevisclient l\r\n" +
                "left join devisclient d on d.iddevisclient=l.iddevisclient\r\n" +
                "where selection=1 and year(datedevis)=@annee and (@site=0 or idsite=@site) and idstatut>=4\r\n" +
                "group by month(datedevis),OPERATEUR\r\n" +
                "end\r\n" +
                "GO\r\n\r\n\r\n" +


                "---------------------------------------------\r\n" +
                "--       NB ITEM QUOTE PAR CUSTOMER\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_QTN_ITEMSPARCUSTOMER]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select month(datedevis) as MOIS\r\n" +
                ",vtiers.codename\r\n" +
                ",isnull(count(l.idlgndevisclient),0) as NB\r\n" +
                "from lgndevisclient l\r\n" +
                "left join devisclient d on d.iddevisclient=l.iddevisclient\r\n" +
                "left join vtiers on vtiers.idtiers=d.idclient\r\n" +
                "where selection=1 and year(datedevis)=@annee and (@site=0 or idsite=@site) and idstatut>=4\r\n" +
                "group by month(datedevis),vtiers.codename\r\n" +
                "end\r\n" +
                "GO\r\n\r\n\r\n" +


    
                "\r\n\r\n" +
                "---------------------------------------------\r\n" +
                "--       NB REQ PAR OPERATEUR (QTN)\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_REQ_PAROPERATEUR]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select MOIS,OPERATEUR,count(*) as NB from\r\n" +
                "(select month(datecmd) as MOIS\r\n" +
                ",isnull(dbo.GET_OPERATEUR_FROM_IDCMDCLIENT(c.idcmdclient),'Without quote') as OPERATEUR\r\n" +
                "--,isnull(count(lc.idlgncmdclient),0) as NB\r\n" +
                "from cmdclient c\r\n" +
                "where year(datecmd)=@annee and (@site=0 or c.idsite=@site) and c.idtypereq is null and c.idstatut>=13) AS CALCUL1\r\n" +
                "group by MOIS,OPERATEUR\r\n" +
                "-- Présentation\r\n" +
                "end\r\n" +
                "GO\r\n\r\n" +

                "---------------------------------------------\r\n" +
                "--       NB REQ PAR CLIENT\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_REQ_PARCUSTOMER]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select MOIS,OPERATEUR,count(*) as NB from\r\n" +
                "(select month(datecmd) as MOIS\r\n" +
                ",vtiers.codename as OPERATEUR\r\n" +
                "--,isnull(count(lc.idlgncmdclient),0) as NB\r\n" +
                "from cmdclient c\r\n" +
                "left join vtiers on vtiers.idtiers=c.idclient\r\n" +
                "where year(datecmd)=@annee and (@site=0 or c.idsite=@site) and c.idtypereq is null and c.idstatut>=13) AS CALCUL1\r\n" +
                "group by MOIS,OPERATEUR\r\n" +
                "-- Présentation\r\n" +
                "end\r\n" +
                "GO\r\n\r\n\r\n" +



    
                "\r\n\r\n" +
                "---------------------------------------------\r\n" +
                "--       NB ITEM REQ PAR OPERATEUR (QTN)\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_REQ_ITEMSPAROPERATEUR]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select MOIS,OPERATEUR,count(*) as NB from\r\n" +
                "(select month(datecmd) as MOIS\r\n" +
                ",isnull(dbo.GET_OPERATEUR_FROM_IDCMDCLIENT(c.idcmdclient),'Without quote') as OPERATEUR\r\n" +
                "--,isnull(count(lc.idlgncmdclient),0) as NB\r\n" +
                "from lgncmdclient lc\r\n" +
                "left join cmdclient c on c.idcmdclient=lc.idcmdclient\r\n" +
                "where lc.selection=1 and year(datecmd)=@annee and (@site=0 or c.idsite=@site) and c.idtypereq is null and c.idstatut>=13) AS CALCUL1\r\n" +
                "group by MOIS,OPERATEUR\r\n" +
                "end\r\n" +
                "GO\r\n\r\n\r\n" +


                "---------------------------------------------\r\n" +
                "--       NB ITEM REQ PAR CLIENT\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_REQ_ITEMSPARCUSTOMER]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select MOIS,OPERATEUR,count(*) as NB from\r\n" +
                "(select month(datecmd) as MOIS\r\n" +
                ",codename as OPERATEUR\r\n" +
                "--,isnull(count(lc.idlgncmdclient),0) as NB\r\n" +
                "from lgncmdclient lc\r\n" +
                "left join cmdclient c on c.idcmdclient=lc.idcmdclient\r\n" +
                "left join vtiers on vtiers.idtiers=c.idclient\r\n" +
                "where lc.selection=1 and year(datecmd)=@annee and (@site=0 or c.idsite=@site) and c.idtypereq is null and c.idstatut>=13) AS CALCUL1\r\n" +
                "group by MOIS,OPERATEUR\r\n" +
                "end\r\n" +
                "GO\r\n\r\n" +






    
                "\r\n" +
                "---------------------------------------------\r\n" +
                "--       TAUX DE TRANSFORMATION(QTN->REQ) PAR OPERATEUR (QTN)\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_QTNTOREQ_RATE_PAROPERATEUR]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select MOIS,OPERATEUR\r\n" +
                ",100*sum(case when idcmdclient is null then 0 else 1 end)/count(iddevisclient) as NB\r\n" +
                "from (\r\n" +
                "select month(datedevis) as MOIS\r\n" +
                ",d.operateur\r\n" +
                ",iddevisclient,idcmdclient\r\n" +
                "from devisclient d\r\n" +
                "--left join cmdclient c on dbo.GET_IDDEVISCLIENT_FROM_IDCMDCLIENT(c.idcmdclient)=d.iddevisclient BUG SQL2000\r\n" +
                "left join (select idcmdclient,dbo.GET_IDDEVISCLIENT_FROM_IDCMDCLIENT(idcmdclient) as iddevis from cmdclient where idcmdclient>0) c on c.iddevis=d.iddevisclient\r\n" +
                "where year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4\r\n" +
                ")as CALCUL1\r\n" +
                "group by MOIS,OPERATEUR\r\n\r\n" +
    
                "print 'Calcul du pourcentage total'--MOIS=13\r\n" +
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select 13,OPERATEUR\r\n" +
                ",100*sum(case when idcmdclient is null then 0 else 1 end)/count(iddevisclient) as NB\r\n" +
                "from (\r\n" +
                "select d.operateur\r\n" +
                ",iddevisclient,idcmdclient\r\n" +
                "from devisclient d\r\n" +
                "--left join cmdclient c on dbo.GET_IDDEVISCLIENT_FROM_IDCMDCLIENT(c.idcmdclient)=d.iddevisclient BUG SQL2000\r\n" +
                "left join (select idcmdclient,dbo.GET_IDDEVISCLIENT_FROM_IDCMDCLIENT(idcmdclient) as iddevis from cmdclient where idcmdclient>0) c on c.iddevis=d.iddevisclient\r\n" +
                "where year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4\r\n" +
                ")as CALCUL1\r\n" +
                "group by OPERATEUR\r\n\r\n" +
    
                "end\r\n" +
                "GO\r\n\r\n" +
    
                "\r\n" +
                "---------------------------------------------\r\n" +
                "--       TAUX DE TRANSFORMATION(QTN->REQ) PAR CLIENT\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_QTNTOREQ_RATE_PARCUSTOMER]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select MOIS,OPERATEUR\r\n" +
                ",100*sum(case when idcmdclient is null then 0 else 1 end)/count(iddevisclient) as NB\r\n" +
                "from (\r\n" +
                "select month(datedevis) as MOIS\r\n" +
                ",codename as OPERATEUR\r\n" +
                ",iddevisclient,idcmdclient\r\n" +
                "from devisclient d\r\n" +
                "--left join cmdclient c on dbo.GET_IDDEVISCLIENT_FROM_IDCMDCLIENT(c.idcmdclient)=d.iddevisclient BUG en SQL2000\r\n" +
                "left join (select idcmdclient,dbo.GET_IDDEVISCLIENT_FROM_IDCMDCLIENT(idcmdclient) as iddevis from cmdclient where idcmdclient>0) c on c.iddevis=d.iddevisclient\r\n" +
                "left join vtiers on vtiers.idtiers=d.idclient\r\n" +
                "where year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4\r\n" +
                ")as CALCUL1\r\n" +
                "group by MOIS,OPERATEUR\r\n\r\n" +
    
                "print 'Calcul du pourcentage total'--MOIS=13\r\n" +
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select 13,OPERATEUR\r\n" +
                ",100*sum(case when idcmdclient is null then 0 else 1 end)/count(iddevisclient) as NB\r\n" +
                "from (\r\n" +
                "select codename as operateur\r\n" +
                ",iddevisclient,idcmdclient\r\n" +
                "from devisclient d\r\n" +
                "--left join cmdclient c on dbo.GET_IDDEVISCLIENT_FROM_IDCMDCLIENT(c.idcmdclient)=d.iddevisclient BUG en SQL2000\r\n" +
                "left join (select idcmdclient,dbo.GET_IDDEVISCLIENT_FROM_IDCMDCLIENT(idcmdclient) as iddevis from cmdclient where idcmdclient>0) c on c.iddevis=d.iddevisclient\r\n" +
                "left join vtiers on vtiers.idtiers=d.idclient\r\n" +
                "where year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4\r\n" +
                ")as CALCUL1\r\n" +
                "group by OPERATEUR\r\n\r\n" +
    
                "end\r\n" +
                "GO\r\n\r\n\r\n" +




    
                "\r\n\r\n" +
                "---------------------------------------------\r\n" +
                "--       TAUX DE TRANSFORMATION DES ITEMS (QTN->REQ) PAR OPERATEUR (QTN)\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_QTNTOREQ_ITEMRATE_PAROPERATEUR]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select MOIS,OPERATEUR\r\n" +
                ",100*sum(case when idlgncmdclient is null then 0 else 1 end)/count(idlgndevisclient) as NB\r\n" +
                "from (\r\n" +
                "select month(datedevis) as MOIS\r\n" +
                ",d.operateur\r\n" +
                ",ld.idlgndevisclient,lc.idlgncmdclient\r\n" +
                "from lgndevisclient ld\r\n" +
                "left join devisclient d on d.iddevisclient=ld.iddevisclient\r\n" +
                "left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient\r\n" +
                "where ld.selection=1 and year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4\r\n" +
                ")as CALCUL1\r\n" +
                "group by MOIS,OPERATEUR\r\n\r\n" +
    
                "print 'Calcul du pourcentage total'--MOIS=13\r\n" +
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select 13,OPERATEUR\r\n" +
                ",100*sum(case when idlgncmdclient is null then 0 else 1 end)/count(idlgndevisclient) as NB\r\n" +
                "from (\r\n" +
                "select d.operateur\r\n" +
                ",ld.idlgndevisclient,lc.idlgncmdclient\r\n" +
                "from lgndevisclient ld\r\n" +
                "left join devisclient d on d.iddevisclient=ld.iddevisclient\r\n" +
                "left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient\r\n" +
                "where ld.selection=1 and year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4\r\n" +
                ")as CALCUL1\r\n" +
                "group by OPERATEUR\r\n\r\n" +
    
                "end\r\n" +
                "GO\r\n\r\n" +
    

    
                "\r\n\r\n" +
                "---------------------------------------------\r\n" +
                "--       TAUX DE TRANSFORMATION DES ITEMS (QTN->REQ) PAR CLIENT\r\n" +
                "---------------------------------------------\r\n" +
                "CREATE proc [dbo].[STAT_QTNTOREQ_ITEMRATE_PARCUSTOMER]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select MOIS,OPERATEUR\r\n" +
                ",100*sum(case when idlgncmdclient is null then 0 else 1 end)/count(idlgndevisclient) as NB\r\n" +
                "from (\r\n" +
                "select month(datedevis) as MOIS\r\n" +
                ",codename as operateur\r\n" +
                ",ld.idlgndevisclient,lc.idlgncmdclient\r\n" +
                "from lgndevisclient ld\r\n" +
                "left join devisclient d on d.iddevisclient=ld.iddevisclient\r\n" +
                "left join vtiers on vtiers.idtiers=d.idclient\r\n" +
                "left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient\r\n" +
                "where ld.selection=1 and year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4\r\n" +
                ")as CALCUL1\r\n" +
                "group by MOIS,OPERATEUR\r\n\r\n" +
    
                "print 'Calcul du pourcentage total'--MOIS=13\r\n" +
                "INSERT INTO TEMPO_NBPARCORMERCIALPARMOIS \r\n" +
                "select 13,OPERATEUR\r\n" +
                ",100*sum(case when idlgncmdclient is null then 0 else 1 end)/count(idlgndevisclient) as NB\r\n" +
                "from (\r\n" +
                "select codename as operateur\r\n" +
                ",ld.idlgndevisclient,lc.idlgncmdclient\r\n" +
                "from lgndevisclient ld\r\n" +
                "left join devisclient d on d.iddevisclient=ld.iddevisclient\r\n" +
                "left join vtiers on vtiers.idtiers=d.idclient\r\n" +
                "left join lgncmdclient lc on lc.idlgndevisclient=ld.idlgndevisclient\r\n" +
                "where ld.selection=1 and year(datedevis)=@annee and (@site=0 or d.idsite=@site) and d.idstatut>=4\r\n" +
                ")as CALCUL1\r\n" +
                "group by OPERATEUR\r\n\r\n" +
    
                "end\r\n" +
                "GO\r\n\r\n\r\n\r\n" +




                "CREATE proc [dbo].[STAT_SALES_ANALYSIS]\r\n" +
                "@annee INT\r\n" +
                ", @site INT\r\n" +
                ", @decoupage INT-- Analyse par (0:Opérateur) (1:Customer)\r\n" +
                ", @Content INT-- Meusure (0:QTN) (1:QTNitems) (2:REQ) (3:REQitems) (4:Transformation Rate) (5:Item Tranformation Rate)\r\n" +
                "as\r\n" +
                "begin\r\n\r\n" +
    
                "/*\r\n" +
                "exec dbo.[STAT_SALES_ANALYSIS] 2009,3,0,0\r\n" +
                "*/\r\n" +
                "print 'purge'\r\n" +
                "delete TEMPO_NBPARCORMERCIALPARMOIS\r\n\r\n" +
    
                "print 'précalcul'\r\n" +
                "if @decoupage=0\r\n" +
                "begin\r\n" +
                "\tif @Content=0 exec STAT_QTN_PAROPERATEUR @annee,@site\r\n" +
                "\tif @Content=1 exec STAT_QTN_ITEMSPAROPERATEUR @annee,@site\r\n" +
                "\tif @Content=2 exec STAT_REQ_PAROPERATEUR @annee,@site\r\n" +
                "\tif @Content=3 exec STAT_REQ_ITEMSPAROPERATEUR @annee,@site\r\n" +
                "\tif @Content=4 exec STAT_QTNTOREQ_RATE_PAROPERATEUR @annee,@site\r\n" +
                "\tif @Content=5 exec STAT_QTNTOREQ_ITEMRATE_PAROPERATEUR @annee,@site\r\n" +
                "end\r\n" +
                "if @decoupage=1\r\n" +
                "begin\r\n" +
                "\tif @Content=0 exec STAT_QTN_PARCUSTOMER @annee,@site\r\n" +
                "\tif @Content=1 exec STAT_QTN_ITEMSPARCUSTOMER @annee,@site\r\n" +
                "\tif @Content=2 exec [STAT_REQ_PARCUSTOMER] @annee,@site\r\n" +
                "\tif @Content=3 exec [STAT_REQ_ITEMSPARCUSTOMER] @annee,@site\r\n" +
                "\tif @Content=4 exec [STAT_QTNTOREQ_RATE_PARCUSTOMER] @annee,@site\r\n" +
                "\tif @Content=5 exec [STAT_QTNTOREQ_ITEMRATE_PARCUSTOMER] @annee,@site\r\n" +
                "end\r\n\r\n" +
    
                "print 'Présentation'\r\n" +
                "select l.OPERATEUR \r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=1),0)as 'JAN'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=2),0)as 'FEB'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=3),0)as 'MAR'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=4),0)as 'APR'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=5),0)as 'MAY'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=6),0)as 'JUN'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=7),0)as 'JUL'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=8),0)as 'AUG'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=9),0)as 'SEP'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=10),0)as 'OCT'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=11),0)as 'NOV'\r\n" +
                ",isnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=12),0)as 'DEC'\r\n" +
                ",case when (@Content>=4) then \r\n" +
                "\tisnull((select NB from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur and mois=13),0) \r\n" +
                "\telse\r\n" +
                "\tisnull((select sum(NB) from TEMPO_NBPARCORMERCIALPARMOIS t where t.operateur=l.operateur),0)\r\n" +
                "\tend\tas 'TOTAL'\r\n" +
                "from TEMPO_NBPARCORMERCIALPARMOIS l\r\n" +
                "group by l.operateur\r\n" +
                "order by l.operateur\r\n" +
                "end\r\n" +
                "GO\r\n\r\n\r\n";

            // From here, each fragment is appended with +=, so the statistics objects above stay
            // in the script. This comment line ends with \r\n\r\n so that the ALTER that follows
            // is not commented out.
            strSql += "-- Modifications et nouvelles vues pour les perf des délais\r\n\r\n";

            // ALTER VIEW requires STAT_SUPLIERS_DELAY to exist already and keeps its existing
            // permissions. CALCUL_RETARD and DATEDIFF_NBJOURCALENDAIRE must also exist when the
            // view is altered.
            strSql += "alter view STAT_SUPLIERS_DELAY\r\n" +
"as\r\n" +
"/*\r\n" +
"select * from STAT_SUPLIERS_DELAY where idfour=3507 and DATE_PO>='01-01-2009'\r\n" +
"*/\r\n" +
"select CALCUL2.*,dbo.CALCUL_RETARD(REAL_RECORDED_LEADTIME,PO_EXPEXTED_LEADTIME) as NBDAYS_OF_DELAY\r\n" +
",d.id,d.DELAY_JUSTIFIED,d.COMMENT\r\n" +
"from \r\n" +
"(select *,case when date_po_sent is null then null else dbo.DATEDIFF_NBJOURCALENDAIRE(date_po_sent,isnull(DATE_PHYSIC_RECEIPT,dateadd(dd,1,getdate()))) end as REAL_RECORDED_LEADTIME\r\n" +
"from \r\n" +
"(select cmd.idsite,cmd.idcmdfour,cmd.idfour,l.idlgncmdfour,l.idlgncmdclient,l.rang,l.idref\r\n" +
",f.code as VENDOR_CODE,f.nom as VENDOR_NAME\r\n" +
",numdoc as [PO#],cmd.datecmd as DATE_PO,p.libelle as PRIORITY/*,p.bornemax as PRIORITY_AUTHORIZED_LEADTIME*/\r\n" +
",cmd.dateclot as DATE_PO_SENT\r\n" +
",case when accuserece<>0 then dateaccrece else null end as DATE_PO_ACKNOWLEDGEMENT\r\n" +
",ref.PN\r\n" +
",uom.libelle as UOM\r\n" +
",QTE as QTY_ORDERED\r\n" +
",CAST(QTERECEIVED as decimal(18,2))as QTY_RECEIVED\r\n" +
",(select top 1 isnull(datephysicallyreceived,daterece) from rece as rf where rf.idcmdfour=cmd.idcmdfour order by daterece desc)as DATE_PHYSIC_RECEIPT\r\n" +
",l.delais as PO_EXPEXTED_LEADTIME\r\n" +
"from cmdfour cmd\r\n" +
"left join tiers as f on f.idtiers=cmd.idfour\r\n" +
"left join criticite p on p.idcriticite=cmd.idcriticite\r\n" +
"left join vlgncmdfour l on l.idcmdfour=cmd.idcmdfour\r\n" +
"left join ref on ref.idref=l.idref\r\n" +
"left join uom on uom.iduom=l.iduom\r\n" +
"where l.selection<>0 and cmd.idstatut>=33\r\n" +
")as CALCUL1\r\n" +
")as CALCUL2\r\n" +
"left join lgncmdfour_delay d on d.idlgncmdfour=CALCUL2.idlgncmdfour\r\n" +
"GO\r\n\r\n";

            // There is no WHERE, so every customer order line of every status appears, including
            // lines never shipped, whose LATEST_SHIPPING_DATE is null. Lead time is measured from
            // datereceptioncmd, the customer's order date, not from datecmd.
            strSql += "ALTER view [dbo].[STAT_TOTAL_DELAY]\r\n" +
"as\r\n" +
"/*\r\n" +
"select * from STAT_TOTAL_DELAY where idclient=8241 and DATE_REQ>='01-01-2009'\r\n" +
"*/\r\n" +
"\r\n" +
"select *,dbo.CALCUL_RETARD(REAL_RECORDED_LEADTIME,REQ_EXPECTED_LEADTIME) as NBDAYS_OF_DELAY\r\n" +
"from(select *,dbo.DATEDIFF_NBJOURCALENDAIRE(CUST_ORDER_DATE,LATEST_SHIPPING_DATE)as REAL_RECORDED_LEADTIME \r\n" +
"from(select cmd.idcmdclient,cmd.idclient,cmd.idsite,l.idlgncmdclient,l.rang\r\n" +
",c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME\r\n" +
",cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE\r\n" +
",(select top 1 dateenvoi from infosenvoicmdclient where idcmdclient=cmd.idcmdclient order by dateenvoi desc) as LATEST_ORDER_ACK_SENT_ON\r\n" +
",p.libelle as PRIORITY/*,p.bornemax as PRIORITY_AUTHORIZED_LEADTIME*/\r\n" +
",PN,l.QTE AS QTY\r\n" +
",cast(QTEDELIVERED as decimal(18,2)) as QTY_SHIPPED\r\n" +
",(select top 1 dateexp from lgnexpclient lgnexp left join exp on exp.idexp=lgnexp.idexp where lgnexp.idlgncmdclient=l.idlgncmdclient order by dateexp desc) as LATEST_SHIPPING_DATE\r\n" +
",(select count(distinct idexp) from lgnexpclient lgnexp where lgnexp.idlgncmdclient=l.idlgncmdclient) as NB_OF_SHIPPING\r\n" +
",delais as REQ_EXPECTED_LEADTIME\r\n" +
"from cmdclient cmd\r\n" +
"left join tiers as c on c.idtiers=cmd.idclient\r\n" +
"left join criticite p on p.idcriticite=cmd.idcriticite\r\n" +
"left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient\r\n" +
") as CALCUL1) as CALCUL2\r\n" +
"GO\r\n\r\n";


            // NBDAYS_OF_DELAY compares isnull(PO_EXPECTED_LEADTIME,0)+PRIORITY_AUTHORIZED_LEADTIME
            // with the promised REQ_EXPECTED_LEADTIME. For example, a PO lead time of 10 plus a
            // priority lead time of 5 gives 15, set against a promised 12. A line with no PO line
            // is judged on the priority lead time alone. A line with no criticite row gives a null
            // sum.
            strSql += "create view [dbo].[STAT_REQ_LEADTIME_EVALUATION]\r\n" +
"as\r\n" +
"/*\r\n" +
"select * from STAT_REQ_LEADTIME_EVALUATION where idclient=8241 and DATE_REQ>='01-01-2009'\r\n" +
"*/\r\n" +
"\r\n" +
"\r\n" +
"select *,dbo.CALCUL_RETARD(isnull(PO_EXPECTED_LEADTIME,0)+PRIORITY_AUTHORIZED_LEADTIME,REQ_EXPECTED_LEADTIME) as NBDAYS_OF_DELAY\r\n" +
"from(select cmd.idcmdclient,cmd.idclient,cmd.idsite,l.idlgncmdclient,l.rang\r\n" +
",c.code as CUSTOMER_CODE,c.nom as CUSTOMER_NAME\r\n" +
",cmd.numdoc as [REQ#],cmd.datecmd as DATE_REQ,cmd.datereceptioncmd as CUST_ORDER_DATE\r\n" +
",p.libelle as PRIORITY,p.TOTAL_LEADTIME as PRIORITY_AUTHORIZED_LEADTIME\r\n" +
",PN,l.QTE AS QTY\r\n" +
",l.delais as REQ_EXPECTED_LEADTIME\r\n" +
",dateadd(day,l.delais,cmd.datereceptioncmd) as REQ_EXPECTED_SHIPPING_DATE\r\n" +
",lpo.delais as PO_EXPECTED_LEADTIME\r\n" +
"from cmdclient cmd\r\n" +
"left join tiers as c on c.idtiers=cmd.idclient\r\n" +
"left join criticite p on p.idcriticite=cmd.idcriticite\r\n" +
"left join vlgncmdclient l on l.idcmdclient=cmd.idcmdclient\r\n" +
"left join vlgncmdfour lpo on lpo.idlgncmdclient=l.idlgncmdclient\r\n" +
") as CALCUL1\r\n" +
"GO\r\n\r\n\r\n";


            // A view cannot be created over a missing object. STAT_SALES_DELAY,
            // STAT_PURCHASE_DELAY and STAT_DISPATCHING_DELAY are not created in this script, so
            // they must already exist when it runs.
            strSql +="create view STAT_DELAY_SYNOPTIC\r\n" +
"as\r\n" +
"/*\r\n" +
"select * from STAT_DELAY_SYNOPTIC where idclient=8241 and DATE_REQ>='01-01-2009'\r\n" +
"*/\r\n" +
"select t.*\r\n" +
",eval.nbdays_of_delay as DELAY_IN_ORDER_FORCAST\r\n" +
",sales.nbdays_of_delay as DELAY_IN_ORDER_TAKING\r\n" +
",purchase.nbdays_of_delay as DELAY_IN_PURCHASE_PROCESS\r\n" +
",supplier.nbdays_of_delay as DELAY_IN_SUPPLIER\r\n" +
",store.nbdays_of_delay as DELAY_IN_DISPATCHING_PROCESS\r\n" +
"from STAT_TOTAL_DELAY t\r\n" +
"left join STAT_REQ_LEADTIME_EVALUATION eval on eval.idlgncmdclient=t.idlgncmdclient\r\n" +
"left join STAT_SALES_DELAY sales on sales.idcmdclient=t.idcmdclient\r\n" +
"left join STAT_PURCHASE_DELAY purchase on purchase.idlgncmdclient=t.idlgncmdclient\r\n" +
"left join STAT_SUPLIERS_DELAY supplier on supplier.idlgncmdclient=t.idlgncmdclient\r\n" +
"left join STAT_DISPATCHING_DELAY store on store.idlgncmdclient=t.idlgncmdclient\r\n" +
"GO\r\n\r\n";


            // Both date bounds are inclusive. Because they are datetimes, a @datefin given as a
            // bare date means midnight at the start of that day. Unlike @site in the sales
            // procedures, @idsite has no 0 value for all sites.
            strSql +="create proc STAT_DELAY_SYNOPTIC_PER_CUSTOMER\r\n" +
"@datedebut datetime\r\n" +
",@datefin datetime\r\n" +
",@idsite int\r\n" +
"as\r\n" +
"/*\r\n" +
"exec STAT_DELAY_SYNOPTIC_PER_CUSTOMER '01-01-2009','12-31-2009',3\r\n" +
"*/\r\n" +
"select *\r\n" +
",cast(100.0*NB_LINES_DELAYED/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED\r\n" +
",cast(100.0*NB_LINES_DELAYED_A/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_A\r\n" +
",cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_A/NB_LINES_DELAYED else 0 end  as decimal(10,1))as DELAY_REASON_DUE_OF_A\r\n" +
",cast(100.0*NB_LINES_DELAYED_B/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_B\r\n" +
",cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_B/NB_LINES_DELAYED else 0 end as decimal(10,1)) as DELAY_REASON_DUE_OF_B\r\n" +
",cast(100.0*NB_LINES_DELAYED_C/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_C\r\n" +
",cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_C/NB_LINES_DELAYED else 0 end as decimal(10,1)) as DELAY_REASON_DUE_OF_C\r\n" +
",cast(100.0*NB_LINES_DELAYED_BECAUSE_D/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_D\r\n" +
",cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_BECAUSE_D/NB_LINES_DELAYED else 0 end as decimal(10,1)) as DELAY_REASON_DUE_OF_D\r\n" +
",cast(100.0*NB_LINES_DELAYED_E/NB_LINES as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED_E\r\n" +
",cast(case when NB_LINES_DELAYED>0 then 100.0*NB_LINES_DELAYED_E/NB_LINES_DELAYED else 0 end as decimal(10,1))as DELAY_REASON_DUE_OF_E\r\n" +
"from (\r\n" +
"select idclient,CUSTOMER_CODE,CUSTOMER_NAME\r\n" +
",count(distinct idcmdclient) AS NB_CMD_REQ\r\n" +
",count(*)as NB_LINES \r\n" +
",sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED\r\n" +
",sum(case when isnull(DELAY_IN_ORDER_FORCAST,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_A\r\n" +
",sum(case when isnull(DELAY_IN_ORDER_TAKING,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_B\r\n" +
",sum(case when isnull(DELAY_IN_PURCHASE_PROCESS,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_C\r\n" +
",sum(case when isnull(DELAY_IN_SUPPLIER,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_BECAUSE_D\r\n" +
",sum(case when isnull(DELAY_IN_DISPATCHING_PROCESS,0)>0 and isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED_E\r\n" +
"from STAT_DELAY_SYNOPTIC\r\n" +
"where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite\r\n" +
"group by idclient,customer_code,customer_name\r\n" +
")as CALCUL1\r\n" +
"order by NB_CMD_REQ desc\r\n" +
"GO\r\n\r\n";


            // Worked example: 8 lines with 3 delayed give 100.0*3/8 = 37.5. Because the evaluation
            // view repeats a line once per PO line, such repeats raise NB_LINES and
            // NB_LINES_DELAYED but not NB_CMD_REQ, which counts distinct orders.
            strSql +="\r\n\r\n\r\n" +
"create proc STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER\r\n" +
"@datedebut datetime\r\n" +
",@datefin datetime\r\n" +
",@idsite int\r\n" +
"as\r\n" +
"/*\r\n" +
"exec STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER '01-01-2009','12-31-2009',3\r\n" +
"*/\r\n" +
"select idclient,CUSTOMER_CODE,CUSTOMER_NAME\r\n" +
",count(distinct idcmdclient) AS NB_CMD_REQ\r\n" +
",count(*)as NB_LINES \r\n" +
",sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end) as NB_LINES_DELAYED \r\n" +
",cast(100.0*sum(case when isnull(nbdays_of_delay,0)>0 then 1 else 0 end)/count(*) as decimal(10,1))as PERCENTAGE_OF_LINES_DELAYED\r\n" +
"from STAT_REQ_LEADTIME_EVALUATION\r\n" +
"where date_REQ>=@datedebut and date_REQ<=@datefin and idsite=@idsite\r\n" +
"group by idclient,customer_code,customer_name\r\n" +
"order by NB_CMD_REQ desc\r\n" +
"GO\r\n\r\n";



            // Each grid block deletes the prefspread rows, then the spreadcolonne rows, then the
            // spread row for its idspread, and inserts them again. A block can therefore run over
            // an existing layout, but any saved prefspread preferences for that grid are lost.
            strSql += "\r\n\r\n\r\n" +
                "\r\n\r\n" +
                "---------------------------------------\r\n" +
                "-- STAT_SUPLIERS_DELAY\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2117\r\n" +
                "delete from spreadcolonne where idspread = 2117\r\n" +
                "delete from spread where idspread = 2117\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 0, 0, 'STAT_SUPLIERS_DELAY', 'lgncmdfour_delay', 1, 'STAT_SUPPLIER_DELAY', 2117, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 1, 100, 'T', 'idsite', 0, 500, 'idsite', 2117, '2117000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 1, 100, 'T', 'idcmdfour', 0, 501, 'idcmdfour', 2117, '2117001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 1, 100, 'T', 'idfour', 0, 502, 'idfour', 2117, '2117002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 0, 1, 'R', 1, 100, 'T', 'idlgncmdfour', 0, 503, 'idlgncmdfour', 2117, '2117003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 1, 100, 'T', 'idref', 0, 505, 'idref', 2117, '2117005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'VENDOR_CODE', 0, 6, 'Header_VendorCode', 2117, '2117006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'VENDOR_NAME', 0, 7, 'Header_VendorCode', 2117, '2117007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'PO#', 0, 8, 'Header_Numdoc', 2117, '2117008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 1, 100, 'D', 'DATE_PO', 0, 9, 'Header_DateCreation', 2117, '2117009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'PRIORITY', 0, 10, 'Header_PriorityLevel', 2117, '2117010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 1, 100, 'D', 'DATE_PO_SENT', 0, 12, 'DATE_PO_SENT', 2117, '2117012', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 1, 100, 'D', 'DATE_PO_ACKNOWLEDGEMENT', 0, 13, 'DATE_PO_ACKNOWLEDGEMENT', 2117, '2117013', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'PN', 0, 14, 'Header_PartNumber', 2117, '2117014', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'T', 'UOM', 0, 15, 'Header_UOM', 2117, '2117015', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 1, 100, 'T', 'QTY_ORDERED', 0, 16, 'QTY_ORDERED', 2117, '2117016', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 1, 100, 'T', 'QTY_RECEIVED', 0, 17, 'QTY_RECEIVED', 2117, '2117017', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 1, 100, 'D', 'DATE_PHYSIC_RECEIPT', 0, 18, 'DATE_PHYSIC_RECEIPT', 2117, '2117018', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 1, 100, 'T', 'PO_EXPEXTED_LEADTIME', 0, 19, 'PO_EXPEXTED_LEADTIME', 2117, '2117019', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 1, 100, 'T', 'REAL_RECORDED_LEADTIME', 0, 20, 'REAL_RECORDED_LEADTIME', 2117, '2117020', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 1, 100, 'T', 'NBDAYS_OF_DELAY', 0, 21, 'NBDAYS_OF_DELAY', 2117, '2117021', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 1, 0, 0, 0, 1, 'R', 1, 100, 'T', 'id', 0, 522, 'id', 2117, '2117022', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 1, 0, 1, 0, 'C', 0, 100, 'K', 'DELAY_JUSTIFIED', 0, 23, 'DELAY_JUSTIFIED', 2117, '2117023', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 1, 0, 1, 0, 'L', 0, 100, 'T', 'COMMENT', 0, 24, 'Header_Comment', 2117, '2117024', -1 , getdate() )\r\n" +
                "\r\n" +


                "---------------------------------------\r\n" +
                "-- STAT_delay_per_supliers\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2118\r\n" +
                "delete from spreadcolonne where idspread = 2118\r\n" +
                "delete from spread where idspread = 2118\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 1, 1, 0, 'STAT_delay_per_supliers', '', 1, 'STAT_SUPPLIER_DELAY_STAT', 2118, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idfour', 0, 500, 'idfour', 2118, '2118000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'vendor_code', 0, 1, 'VENDOR_CODE', 2118, '2118001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'vendor_name', 0, 2, 'VENDOR_NAME', 2118, '2118002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_CMD_PO', 0, 3, 'NB_CMD_PO', 2118, '2118003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES', 0, 4, 'NB_LINES', 2118, '2118004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED', 0, 5, 'NB_LINES_DELAYED', 2118, '2118005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED_NOT_JUSTIFIED', 0, 6, 'NB_LINES_DELAYED_NOT_JUSTIFIED', 2118, '2118006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED', 0, 7, 'PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED', 2118, '2118007', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- STAT_SALES_DELAY\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2119\r\n" +
                "delete from spreadcolonne where idspread = 2119\r\n" +
                "delete from spread where idspread = 2119\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 1, 0, 'STAT_SALES_DELAY', '', 1, 'STAT_SALES_DELAY', 2119, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idcmdclient', 0, 500, 'idcmdclient', 2119, '2119000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 501, 'idclient', 2119, '2119001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idsite', 0, 502, 'idsite', 2119, '2119002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 3, 'CUSTOMER_CODE', 2119, '2119003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 4, 'CUSTOMER_NAME', 2119, '2119004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REQ#', 0, 5, 'REQ#', 2119, '2119005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATE_REQ', 0, 6, 'DATE_REQ', 2119, '2119006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'CUST_ORDER_DATE', 0, 7, 'CUST_ORDER_DATE', 2119, '2119007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REAL_RECORDED_LEADTIME', 0, 8, 'REAL_RECORDED_LEADTIME', 2119, '2119008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'LATEST_ORDER_ACK_SENT_ON', 0, 9, 'LATEST_ORDER_ACK_SENT_ON', 2119, '2119009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PRIORITY', 0, 10, 'PRIORITY', 2119, '2119010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PRIORITY_AUTHORIZED_LEADTIME', 0, 11, 'PRIORITY_AUTHORIZED_LEADTIME', 2119, '2119011', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_OF_DELAY', 0, 12, 'NBDAYS_OF_DELAY', 2119, '2119012', -1 , getdate() )\r\n" +
                "\r\n" +



                "---------------------------------------\r\n" +
                "-- STAT_SALES_DELAY_PER_CUSTOMER\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2120\r\n" +
                "delete from spreadcolonne where idspread = 2120\r\n" +
                "delete from spread where idspread = 2120\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 1, 1, 0, 'STAT_SALES_DELAY_PER_CUSTOMER', '', 1, 'STAT_SALES_DELAY_PER_CUSTOMER', 2120, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 500, 'idclient', 2120, '2120000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 1, 'CUSTOMER_CODE', 2120, '2120001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 2, 'CUSTOMER_NAME', 2120, '2120002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_CMD_REQ', 0, 3, 'NB_CMD_REQ', 2120, '2120003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_CMD_REQ_DELAYED', 0, 4, 'NB_CMD_REQ_DELAYED', 2120, '2120004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_REQ_DELAYED', 0, 5, 'PERCENTAGE_OF_REQ_DELAYED', 2120, '2120005', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- STAT_PURCHASE_DELAY\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2121\r\n" +
                "delete from spreadcolonne where idspread = 2121\r\n" +
                "delete from spread where idspread = 2121\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 1, 0, 'STAT_PURCHASE_DELAY', '', 1, 'STAT_PURCHASE_DELAY', 2121, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idcmdclient', 0, 500, 'idcmdclient', 2121, '2121000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 501, 'idclient', 2121, '2121001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idsite', 0, 502, 'idsite', 2121, '2121002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idlgncmdclient', 0, 503, 'idlgncmdclient', 2121, '2121003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 5, 'CUSTOMER_CODE', 2121, '2121005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 6, 'CUSTOMER_NAME', 2121, '2121006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REQ#', 0, 7, 'REQ#', 2121, '2121007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATE_REQ', 0, 8, 'DATE_REQ', 2121, '2121008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'CUST_ORDER_DATE', 0, 9, 'CUST_ORDER_DATE', 2121, '2121009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PRIORITY', 0, 10, 'PRIORITY', 2121, '2121010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PRIORITY_AUTHORIZED_LEADTIME', 0, 11, 'PRIORITY_AUTHORIZED_LEADTIME', 2121, '2121011', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PN', 0, 12, 'PN', 2121, '2121012', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY', 0, 13, 'QTY', 2121, '2121013', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REQ_EXPECTED_LEADTIME', 0, 14, 'REQ_EXPECTED_LEADTIME', 2121, '2121014', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PO#', 0, 15, 'PO#', 2121, '2121015', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATE_PO', 0, 16, 'DATE_PO', 2121, '2121016', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATE_PO_SENT', 0, 17, 'DATE_PO_SENT', 2121, '2121017', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REAL_RECORDED_LEADTIME', 0, 18, 'REAL_RECORDED_LEADTIME', 2121, '2121018', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_OF_DELAY', 0, 19, 'NBDAYS_OF_DELAY', 2121, '2121019', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- STAT_PURCHASE_DELAY_PER_CUSTOMER\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2122\r\n" +
                "delete from spreadcolonne where idspread = 2122\r\n" +
                "delete from spread where idspread = 2122\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 1, 1, 0, 'STAT_PURCHASE_DELAY_PER_CUSTOMER', '', 1, 'STAT_PURCHASES_DELAY_PER_CUSTOMER', 2122, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 500, 'idclient', 2122, '2122000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 1, 'CUSTOMER_CODE', 2122, '2122001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 2, 'CUSTOMER_NAME', 2122, '2122002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_CMD_REQ', 0, 3, 'NB_CMD_REQ', 2122, '2122003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES', 0, 4, 'NB_LINES', 2122, '2122004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED', 0, 5, 'NB_LINES_DELAYED', 2122, '2122005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED', 0, 6, 'PERCENTAGE_OF_LINES_DELAYED', 2122, '2122006', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- STAT_DISPATCHING_DELAY\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2123\r\n" +
                "delete from spreadcolonne where idspread = 2123\r\n" +
                "delete from spread where idspread = 2123\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 1, 0, 'STAT_DISPATCHING_DELAY', '', 1, 'STAT_DISPATCHING_DELAY', 2123, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idcmdclient', 0, 500, 'idcmdclient', 2123, '2123000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 501, 'idclient', 2123, '2123001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idsite', 0, 502, 'idsite', 2123, '2123002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idlgncmdclient', 0, 503, 'idlgncmdclient', 2123, '2123003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 5, 'CUSTOMER_CODE', 2123, '2123005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 6, 'CUSTOMER_NAME', 2123, '2123006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REQ#', 0, 7, 'REQ#', 2123, '2123007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATE_REQ', 0, 8, 'DATE_REQ', 2123, '2123008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'CUST_ORDER_DATE', 0, 9, 'CUST_ORDER_DATE', 2123, '2123009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PRIORITY', 0, 10, 'PRIORITY', 2123, '2123010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PRIORITY_AUTHORIZED_LEADTIME', 0, 11, 'PRIORITY_AUTHORIZED_LEADTIME', 2123, '2123011', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PN', 0, 12, 'PN', 2123, '2123012', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY_ORDERED', 0, 13, 'QTY_ORDERED', 2123, '2123013', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY_SHIPPED', 0, 14, 'QTY_SHIPPED', 2123, '2123014', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'PARTS_AVAILABLE_SINCE', 0, 15, 'PARTS_AVAILABLE_SINCE', 2123, '2123015', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'SHIPPING_DATE', 0, 16, 'SHIPPING_DATE', 2123, '2123016', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_BEFORE_DISPATCHING', 0, 17, 'NBDAYS_BEFORE_DISPATCHING', 2123, '2123017', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBHOURS_BEFORE_DISPATCHING', 0, 18, 'NBHOURS_BEFORE_DISPATCHING', 2123, '2123018', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REQ_EXPECTED_LEADTIME', 0, 20, 'REQ_EXPECTED_LEADTIME', 2123, '2123020', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'REQ_EXPECTED_SHIPPING_DATE', 0, 21, 'REQ_EXPECTED_SHIPPING_DATE', 2123, '2123021', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'LEADTIME_AVAILABLE_TO_DISPATCH', 0, 22, 'LEADTIME_AVAILABLE_TO_DISPATCH', 2123, '2123022', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_OF_DELAY', 0, 23, 'NBDAYS_OF_DELAY', 2123, '2123023', -1 , getdate() )\r\n" +
                "\r\n" +



                "---------------------------------------\r\n" +
                "-- STAT_DISPATCHING_DELAY_PER_CUSTOMER\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2124\r\n" +
                "delete from spreadcolonne where idspread = 2124\r\n" +
                "delete from spread where idspread = 2124\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 1, 1, 0, 'STAT_DISPATCHING_DELAY_PER_CUSTOMER', '', 1, 'STAT_DISPATCHING_DELAY_PER_CUSTOMER', 2124, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 500, 'idclient', 2124, '2124000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 1, 'CUSTOMER_CODE', 2124, '2124001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 2, 'CUSTOMER_NAME', 2124, '2124002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_CMD_REQ', 0, 3, 'NB_CMD_REQ', 2124, '2124003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_REQ', 0, 4, 'NB_LINES_REQ', 2124, '2124004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DN', 0, 5, 'NB_LINES_DN', 2124, '2124005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED', 0, 6, 'NB_LINES_DELAYED', 2124, '2124006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED', 0, 7, 'PERCENTAGE_OF_LINES_DELAYED', 2124, '2124007', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- STAT_TOTAL_DELAY\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2125\r\n" +
                "delete from spreadcolonne where idspread = 2125\r\n" +
                "delete from spread where idspread = 2125\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 1, 0, 'STAT_TOTAL_DELAY', '', 1, 'STAT_TOTAL_DELAY', 2125, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idcmdclient', 0, 500, 'idcmdclient', 2125, '2125000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 501, 'idclient', 2125, '2125001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idsite', 0, 502, 'idsite', 2125, '2125002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idlgncmdclient', 0, 503, 'idlgncmdclient', 2125, '2125003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 5, 'CUSTOMER_CODE', 2125, '2125005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 6, 'CUSTOMER_NAME', 2125, '2125006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REQ#', 0, 7, 'REQ#', 2125, '2125007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATE_REQ', 0, 8, 'DATE_REQ', 2125, '2125008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'CUST_ORDER_DATE', 0, 9, 'CUST_ORDER_DATE', 2125, '2125009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'LATEST_ORDER_ACK_SENT_ON', 0, 10, 'LATEST_ORDER_ACK_SENT_ON', 2125, '2125010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PRIORITY', 0, 11, 'PRIORITY', 2125, '2125011', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PN', 0, 13, 'PN', 2125, '2125013', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY', 0, 14, 'QTY', 2125, '2125014', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY_SHIPPED', 0, 15, 'QTY_SHIPPED', 2125, '2125015', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'LATEST_SHIPPING_DATE', 0, 16, 'LATEST_SHIPPING_DATE', 2125, '2125016', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_OF_SHIPPING', 0, 17, 'NB_OF_SHIPPING', 2125, '2125017', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REQ_EXPECTED_LEADTIME', 0, 18, 'REQ_EXPECTED_LEADTIME', 2125, '2125018', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REAL_RECORDED_LEADTIME', 0, 19, 'REAL_RECORDED_LEADTIME', 2125, '2125019', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_OF_DELAY', 0, 20, 'NBDAYS_OF_DELAY', 2125, '2125020', -1 , getdate() )\r\n" +
                "\r\n" +



                "---------------------------------------\r\n" +
                "-- STAT_TOTAL_DELAY_PER_CUSTOMER\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2126\r\n" +
                "delete from spreadcolonne where idspread = 2126\r\n" +
                "delete from spread where idspread = 2126\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 1, 1, 0, 'STAT_TOTAL_DELAY_PER_CUSTOMER', '', 1, 'STAT_TOTAL_DELAY_PER_CUSTOMER', 2126, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 500, 'idclient', 2126, '2126000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 1, 'CUSTOMER_CODE', 2126, '2126001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 2, 'CUSTOMER_NAME', 2126, '2126002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_CMD_REQ', 0, 3, 'NB_CMD_REQ', 2126, '2126003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES', 0, 4, 'NB_LINES', 2126, '2126004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED', 0, 5, 'NB_LINES_DELAYED', 2126, '2126005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED', 0, 6, 'PERCENTAGE_OF_LINES_DELAYED', 2126, '2126006', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- VLIST_CNF\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2127\r\n" +
                "delete from spreadcolonne where idspread = 2127\r\n" +
                "delete from spread where idspread = 2127\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 0, 0, 'VLIST_CNF', '', 1, 'VLIST_CNF', 2127, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDFACTURE', 0, 500, 'IDFACTURE', 2127, '2127000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'IDTYPEFACTURE', 0, 501, 'IDTYPEFACTURE', 2127, '2127001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'NUMDOC', 0, 2, 'Header_Numdoc', 2127, '2127002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'TIERS', 0, 3, 'Header_Vendor', 2127, '2127003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REFFOUR', 0, 4, 'Header_VendorRef', 2127, '2127004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'C', 0, 25, 'I', 'IDSTATUT', 0, 5, 'IDSTATUT', 2127, '2127005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'STATUT', 0, 6, 'Header_Status', 2127, '2127006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'BANETTE', 0, 7, 'Header_Tray', 2127, '2127007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATEDEBUTECH', 0, 8, 'Header_DateOfInvoice', 2127, '2127008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATEECH', 0, 9, 'Header_DateOfPayment', 2127, '2127009', -1 , getdate() )\r\n" +
                "\r\n" +








                "---------------------------------------\r\n" +
                "-- STAT_SALES_ANALYSIS\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2128\r\n" +
                "delete from spreadcolonne where idspread = 2128\r\n" +
                "delete from spread where idspread = 2128\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 1, 1, 1, 'STAT_SALES_ANALYSIS', '', 1, 'STAT_SALESANALYSIS', 2128, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 150, 'T', 'OPERATEUR', 0, 0, 'OPERATEUR', 2128, '2128000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'JAN', 0, 1, 'JAN', 2128, '2128001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'FEB', 0, 2, 'FEB', 2128, '2128002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'MAR', 0, 3, 'MAR', 2128, '2128003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'APR', 0, 4, 'APR', 2128, '2128004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'MAY', 0, 5, 'MAY', 2128, '2128005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'JUN', 0, 6, 'JUN', 2128, '2128006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'JUL', 0, 7, 'JUL', 2128, '2128007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'AUG', 0, 8, 'AUG', 2128, '2128008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'SEP', 0, 9, 'SEP', 2128, '2128009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'OCT', 0, 10, 'OCT', 2128, '2128010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'NOV', 0, 11, 'NOV', 2128, '2128011', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'DEC', 0, 12, 'DEC', 2128, '2128012', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 42, 'T', 'TOTAL', 0, 13, 'TOTAL', 2128, '2128013', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2129\r\n" +
                "delete from spreadcolonne where idspread = 2129\r\n" +
                "delete from spread where idspread = 2129\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 1, 1, 0, 'STAT_REQ_LEADTIME_EVALUATION_PER_CUSTOMER', '', 1, 'STAT_REQ_EVALUATION_PER_CUSTOMER', 2129, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 500, 'idclient', 2129, '2129000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 1, 'CUSTOMER_CODE', 2129, '2129001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 2, 'CUSTOMER_NAME', 2129, '2129002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_CMD_REQ', 0, 3, 'NB_CMD_REQ', 2129, '2129003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES', 0, 4, 'NB_LINES', 2129, '2129004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED', 0, 5, 'NB_LINES_DELAYED', 2129, '2129005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED', 0, 6, 'PERCENTAGE_OF_LINES_DELAYED', 2129, '2129006', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- STAT_REQ_LEADTIME_EVALUATION\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2130\r\n" +
                "delete from spreadcolonne where idspread = 2130\r\n" +
                "delete from spread where idspread = 2130\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 1, 0, 'STAT_REQ_LEADTIME_EVALUATION', '', 1, 'STAT_REQ_EVALUATION', 2130, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idcmdclient', 0, 500, 'idcmdclient', 2130, '2130000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 501, 'idclient', 2130, '2130001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idsite', 0, 502, 'idsite', 2130, '2130002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idlgncmdclient', 0, 503, 'idlgncmdclient', 2130, '2130003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 5, 'CUSTOMER_CODE', 2130, '2130005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 6, 'CUSTOMER_NAME', 2130, '2130006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REQ#', 0, 7, 'REQ#', 2130, '2130007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATE_REQ', 0, 8, 'DATE_REQ', 2130, '2130008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'CUST_ORDER_DATE', 0, 9, 'CUST_ORDER_DATE', 2130, '2130009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PRIORITY', 0, 10, 'PRIORITY', 2130, '2130010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PRIORITY_AUTHORIZED_LEADTIME', 0, 11, 'PRIORITY_AUTHORIZED_LEADTIME', 2130, '2130011', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PN', 0, 12, 'PN', 2130, '2130012', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY', 0, 13, 'QTY', 2130, '2130013', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REQ_EXPECTED_LEADTIME', 0, 14, 'REQ_EXPECTED_LEADTIME', 2130, '2130014', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'REQ_EXPECTED_SHIPPING_DATE', 0, 15, 'REQ_EXPECTED_SHIPPING_DATE', 2130, '2130015', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PO_EXPECTED_LEADTIME', 0, 16, 'PO_EXPECTED_LEADTIME', 2130, '2130016', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_OF_DELAY', 0, 17, 'NBDAYS_OF_DELAY', 2130, '2130017', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- STAT_DELAY_SYNOPTIC\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2131\r\n" +
                "delete from spreadcolonne where idspread = 2131\r\n" +
                "delete from spread where idspread = 2131\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 0, 1, 0, 'STAT_DELAY_SYNOPTIC', '', 1, 'STAT_DELAY_SYNOPTIC', 2131, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idcmdclient', 0, 500, 'idcmdclient', 2131, '2131000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 501, 'idclient', 2131, '2131001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idsite', 0, 502, 'idsite', 2131, '2131002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idlgncmdclient', 0, 503, 'idlgncmdclient', 2131, '2131003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 5, 'CUSTOMER_CODE', 2131, '2131005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 6, 'CUSTOMER_NAME', 2131, '2131006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'REQ#', 0, 7, 'REQ#', 2131, '2131007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'DATE_REQ', 0, 8, 'DATE_REQ', 2131, '2131008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'CUST_ORDER_DATE', 0, 9, 'CUST_ORDER_DATE', 2131, '2131009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'LATEST_ORDER_ACK_SENT_ON', 0, 10, 'LATEST_ORDER_ACK_SENT_ON', 2131, '2131010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PRIORITY', 0, 11, 'PRIORITY', 2131, '2131011', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'PN', 0, 12, 'PN', 2131, '2131012', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY', 0, 13, 'QTY', 2131, '2131013', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'QTY_SHIPPED', 0, 14, 'QTY_SHIPPED', 2131, '2131014', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'L', 0, 100, 'D', 'LATEST_SHIPPING_DATE', 0, 15, 'LATEST_SHIPPING_DATE', 2131, '2131015', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_OF_SHIPPING', 0, 16, 'NB_OF_SHIPPING', 2131, '2131016', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REQ_EXPECTED_LEADTIME', 0, 17, 'REQ_EXPECTED_LEADTIME', 2131, '2131017', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'REAL_RECORDED_LEADTIME', 0, 18, 'REAL_RECORDED_LEADTIME', 2131, '2131018', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NBDAYS_OF_DELAY', 0, 19, 'NBDAYS_OF_DELAY', 2131, '2131019', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_IN_ORDER_FORCAST', 0, 20, 'DELAY_IN_ORDER_FORCAST', 2131, '2131020', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_IN_ORDER_TAKING', 0, 21, 'DELAY_IN_ORDER_TAKING', 2131, '2131021', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_IN_PURCHASE_PROCESS', 0, 22, 'DELAY_IN_PURCHASE_PROCESS', 2131, '2131022', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_IN_SUPPLIER', 0, 23, 'DELAY_IN_SUPPLIER', 2131, '2131023', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_IN_DISPATCHING_PROCESS', 0, 24, 'DELAY_IN_DISPATCHING_PROCESS', 2131, '2131024', -1 , getdate() )\r\n" +
                "\r\n" +

                "---------------------------------------\r\n" +
                "-- STAT_DELAY_SYNOPTIC_PER_CUSTOMER\r\n" +
                "---------------------------------------\r\n" +
                "-- Delete :\r\n" +
                "delete from prefspread where idspread = 2132\r\n" +
                "delete from spreadcolonne where idspread = 2132\r\n" +
                "delete from spread where idspread = 2132\r\n\r\n" +

                "-- Insert :\r\n" +
                "insert into SPREAD (USETM, ISOBJET, ISPROC, READONLY, FIXE, NOMVUE, NOMTABLE, NEW, NOM, IDSPREAD, [USER] , [DATE] ) values (0, 0, 1, 1, 0, 'STAT_DELAY_SYNOPTIC_PER_CUSTOMER', '', 1, 'STAT_DELAY_SYNOPTIC_PER_CUSTOMER', 2132, -1 , getdate() )\r\n\r\n" +

                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 0, 1, 'R', 0, 100, 'T', 'idclient', 0, 500, 'idclient', 2132, '2132000', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_CODE', 0, 1, 'CUSTOMER_CODE', 2132, '2132001', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 1, 0, 0, 0, 1, 0, 'L', 0, 100, 'T', 'CUSTOMER_NAME', 0, 2, 'CUSTOMER_NAME', 2132, '2132002', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_CMD_REQ', 0, 3, 'NB_CMD_REQ', 2132, '2132003', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES', 0, 4, 'NB_LINES', 2132, '2132004', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED', 0, 5, 'NB_LINES_DELAYED', 2132, '2132005', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED_A', 0, 6, 'NB_LINES_DELAYED_A', 2132, '2132006', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED_B', 0, 7, 'NB_LINES_DELAYED_B', 2132, '2132007', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED_C', 0, 8, 'NB_LINES_DELAYED_C', 2132, '2132008', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED_BECAUSE_D', 0, 9, 'NB_LINES_DELAYED_BECAUSE_D', 2132, '2132009', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values (null, 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'NB_LINES_DELAYED_E', 0, 10, 'NB_LINES_DELAYED_E', 2132, '2132010', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED', 0, 11, 'PERCENTAGE_OF_LINES_DELAYED', 2132, '2132011', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED_A', 0, 12, 'PERCENTAGE_OF_LINES_DELAYED_A', 2132, '2132012', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_REASON_DUE_OF_A', 0, 13, 'DELAY_REASON_DUE_OF_A', 2132, '2132013', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED_B', 0, 14, 'PERCENTAGE_OF_LINES_DELAYED_B', 2132, '2132014', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_REASON_DUE_OF_B', 0, 15, 'DELAY_REASON_DUE_OF_B', 2132, '2132015', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED_C', 0, 16, 'PERCENTAGE_OF_LINES_DELAYED_C', 2132, '2132016', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_REASON_DUE_OF_C', 0, 17, 'DELAY_REASON_DUE_OF_C', 2132, '2132017', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED_D', 0, 18, 'PERCENTAGE_OF_LINES_DELAYED_D', 2132, '2132018', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_REASON_DUE_OF_D', 0, 19, 'DELAY_REASON_DUE_OF_D', 2132, '2132019', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'PERCENTAGE_OF_LINES_DELAYED_E', 0, 20, 'PERCENTAGE_OF_LINES_DELAYED_E', 2132, '2132020', -1 , getdate() )\r\n" +
                "insert into SPREADCOLONNE (FORMAT, FLAGFILTRE, FLAGTEXT, PRIMARYKEY, TOSAVE, COMPULSORY, VISIBLEDEFAUT, PRIVATE, HALIGN, READONLY, WIDTHDEFAUT, COLUMNTYPE, NOMCHAMPS, LOCK, RANGDEFAUT, HEADER, IDSPREAD, IDCOLONNE, [USER] , [DATE] ) values ('0 ''%''', 0, 0, 0, 0, 0, 1, 0, 'R', 0, 100, 'T', 'DELAY_REASON_DUE_OF_E', 0, 21, 'DELAY_REASON_DUE_OF_E', 2132, '2132021', -1 , getdate() )\r\n" +
                "go\r\n\r\n";

            // The version row is the last statement of the script and records the time it was run.
            strSql += "insert into versionbdd values ('2.1.72.2', getdate())\r\n";
            // The whole script, including the GO separators and the final version insert, is
            // passed as one string.
            parseStringAndUpdate(strSql);
        }

        #endregion
    }
}
