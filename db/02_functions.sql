-- SPM database schema, version 2.6.1.3: functions.

-- Functions that the code and the updater's views call and that nothing defines: written from
-- what their callers pass and read back, in their plainest working form.

-- Rates: TAUX holds, per currency and day, how many units of IDDEVISE make one unit of the
-- reference currency (IDDEVISEREF). A currency without a rate counts as the reference (1).
-- @tauxsecu (safety margin flag) is accepted and not applied.
CREATE FUNCTION [dbo].[ConversionDevise] (@montant decimal(18,6), @iddevise int, @iddevisedest int, @date datetime, @tauxsecu int)
RETURNS decimal(18,6)
AS
BEGIN
	IF @iddevise = @iddevisedest RETURN @montant
	DECLARE @tauxdepart decimal(18,6)
	DECLARE @tauxarrivee decimal(18,6)
	SET @tauxdepart = (SELECT TOP 1 TAUX FROM TAUX WHERE IDDEVISE = @iddevise AND [DATE] <= @date AND TAUX > 0 ORDER BY [DATE] DESC)
	SET @tauxarrivee = (SELECT TOP 1 TAUX FROM TAUX WHERE IDDEVISE = @iddevisedest AND [DATE] <= @date AND TAUX > 0 ORDER BY [DATE] DESC)
	RETURN @montant * ISNULL(@tauxarrivee, 1) / ISNULL(@tauxdepart, 1)
END
GO

-- Same conversion; the customer (@idclient) does not change the rate.
CREATE FUNCTION [dbo].[ConversionDevise2] (@montant decimal(18,6), @iddevise int, @iddevisedest int, @date datetime, @tauxsecu int, @idclient int)
RETURNS decimal(18,6)
AS
BEGIN
	RETURN dbo.ConversionDevise(@montant, @iddevise, @iddevisedest, @date, @tauxsecu)
END
GO

-- The date without its time.
CREATE FUNCTION [dbo].[GETDATEPURE] (@date datetime)
RETURNS datetime
AS
BEGIN
	RETURN CAST(CONVERT(varchar(10), @date, 120) AS datetime)
END
GO

-- Working days (Monday to Friday) between two dates.
CREATE FUNCTION [dbo].[DATEDIFF_NBJOUROUVRABLE] (@debut datetime, @fin datetime)
RETURNS int
AS
BEGIN
	IF @debut IS NULL OR @fin IS NULL RETURN NULL
	DECLARE @jours int
	SET @jours = DATEDIFF(day, @debut, @fin)
	RETURN @jours - 2 * (@jours / 7)
END
GO

-- Calendar days between two dates.
CREATE FUNCTION [dbo].[DATEDIFF_NBJOURCALENDAIRE] (@debut datetime, @fin datetime)
RETURNS int
AS
BEGIN
	RETURN DATEDIFF(day, @debut, @fin)
END
GO

-- Adds a number of working days to a date (two week-end days per five working days).
CREATE FUNCTION [dbo].[DATEADD_NBJOUROUVRABLE] (@nbjours int, @date datetime)
RETURNS datetime
AS
BEGIN
	RETURN DATEADD(day, @nbjours + 2 * (@nbjours / 5), @date)
END
GO

-- Days of delay: recorded lead time beyond the expected one, else null.
CREATE FUNCTION [dbo].[CALCUL_RETARD] (@nbjourconstate int, @nbjourautorise int)
RETURNS int
AS
BEGIN
	IF @nbjourconstate IS NULL OR @nbjourautorise IS NULL RETURN NULL
	IF @nbjourconstate > @nbjourautorise RETURN @nbjourconstate - @nbjourautorise
	RETURN NULL
END
GO

-- Store delay: days before dispatching beyond the authorised lead time, counted from availability.
CREATE FUNCTION [dbo].[CALCUL_RETARD_MAGASIN] (@nbjoursavantexpedition int, @delaisautorise int, @delaisdispo int)
RETURNS int
AS
BEGIN
	IF @nbjoursavantexpedition IS NULL OR @delaisautorise IS NULL RETURN NULL
	IF ISNULL(@delaisdispo, @nbjoursavantexpedition) > @delaisautorise RETURN ISNULL(@delaisdispo, @nbjoursavantexpedition) - @delaisautorise
	RETURN NULL
END
GO

-- A quantity as its callers display it (the PN and UOM are accepted, the value is returned as is).
CREATE FUNCTION [dbo].[GET_QTE_FORMATEE] (@qte decimal(18,6), @idref int, @iduom int)
RETURNS decimal(18,6)
AS
BEGIN
	RETURN @qte
END
GO

-- Next higher assembly of a PN: the kit that holds it.
CREATE FUNCTION [dbo].[GET_NHA_FROM_IDREF] (@idref int)
RETURNS varchar(1000)
AS
BEGIN
	RETURN (SELECT TOP 1 REF.PN FROM KIT INNER JOIN REF ON REF.IDREF = KIT.IDKIT WHERE KIT.IDREF = @idref)
END
GO

-- Third party of the order that brought a receipt line in.
CREATE FUNCTION [dbo].[GET_ORDER_TIERS_FROM_IDLGNE] (@idlgne int)
RETURNS varchar(1000)
AS
BEGIN
	RETURN (SELECT TOP 1 TIERS.CODE FROM LGNE INNER JOIN LGNCMDFOUR ON LGNCMDFOUR.IDLGNCMDFOUR = LGNE.IDLGNCMDFOUR INNER JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = LGNCMDFOUR.IDCMDFOUR INNER JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDFOUR WHERE LGNE.IDLGNE = @idlgne)
END
GO

-- Customer order (requisition number) that a receipt line is reserved for.
CREATE FUNCTION [dbo].[GET_CUSTOMER_ORDER_FROM_IDLGNE] (@idlgne int)
RETURNS varchar(1000)
AS
BEGIN
	RETURN (SELECT TOP 1 CMDCLIENT.NUMDOC FROM RESESTOCK INNER JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = RESESTOCK.IDLGNCMDCLIENT INNER JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT WHERE RESESTOCK.IDLGNE = @idlgne)
END
GO

-- Customer that a receipt line is reserved for.
CREATE FUNCTION [dbo].[GET_CUSTOMER_FROM_IDLGNE] (@idlgne int)
RETURNS varchar(1000)
AS
BEGIN
	RETURN (SELECT TOP 1 TIERS.CODE FROM RESESTOCK INNER JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = RESESTOCK.IDLGNCMDCLIENT INNER JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT INNER JOIN TIERS ON TIERS.IDTIERS = CMDCLIENT.IDCLIENT WHERE RESESTOCK.IDLGNE = @idlgne)
END
GO

-- Distributor (site) of the customer order that a receipt line is reserved for.
CREATE FUNCTION [dbo].[GET_DISTRIBUTOR_FROM_IDLGNE] (@idlgne int)
RETURNS varchar(1000)
AS
BEGIN
	RETURN (SELECT TOP 1 TIERS.CODE FROM RESESTOCK INNER JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = RESESTOCK.IDLGNCMDCLIENT INNER JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT INNER JOIN TIERS ON TIERS.IDTIERS = CMDCLIENT.IDSITE WHERE RESESTOCK.IDLGNE = @idlgne)
END
GO

-- Quantity (base UOM) shipped for a requisition line: delivered lines whose delivery has a ship date (VEXP_SHIPDATE).
CREATE FUNCTION [dbo].[FC_VLGNCMDCLIENT_CALCULQTESHIPPED] (@idlgncmdclient int)
RETURNS decimal(18,6)
AS
BEGIN
	RETURN (SELECT ISNULL(SUM(LGNS.QTEUOMBASE), 0) FROM LGNEXPCLIENT INNER JOIN LGNS ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS INNER JOIN VEXP_SHIPDATE e ON e.IDEXP = LGNEXPCLIENT.IDEXP WHERE LGNEXPCLIENT.IDLGNCMDCLIENT = @idlgncmdclient AND NOT e.SHIPDATE IS NULL)
END
GO

-- Quantity (base UOM) reserved in stock for a requisition line and not yet on a delivery.
CREATE FUNCTION [dbo].[FC_VLGNCMDCLIENT_CALCULQTEBOOKEDTODELIVER] (@idlgncmdclient int)
RETURNS decimal(18,6)
AS
BEGIN
	RETURN (SELECT ISNULL(SUM(QTEUOMBASE), 0) FROM RESESTOCK WHERE IDLGNCMDCLIENT = @idlgncmdclient)
END
GO

-- Quantity (base UOM) still to receive on the purchase-order lines bought for a requisition line.
CREATE FUNCTION [dbo].[FC_VLGNCMDCLIENT_CALCULQTETORECEIVEINPO] (@idlgncmdclient int)
RETURNS decimal(18,6)
AS
BEGIN
	RETURN (SELECT ISNULL(SUM(LGNCMDFOUR.QTE), 0) - ISNULL((SELECT SUM(LGNE.QTE) FROM LGNE INNER JOIN LGNCMDFOUR L2 ON L2.IDLGNCMDFOUR = LGNE.IDLGNCMDFOUR WHERE L2.IDLGNCMDCLIENT = @idlgncmdclient), 0) FROM LGNCMDFOUR WHERE LGNCMDFOUR.IDLGNCMDCLIENT = @idlgncmdclient)
END
GO

-- Quantity (base UOM) of a receipt line still to reserve for the requisition line its PO was bought for.
CREATE FUNCTION [dbo].[FC_VRECEIPTENTRY_CALCULQTERESTEARESERVER] (@idlgncmdclient int, @idlgne int)
RETURNS decimal(18,6)
AS
BEGIN
	RETURN (SELECT ISNULL(SUM(LGNE.QTEUOMBASE), 0) - ISNULL((SELECT SUM(QTEUOMBASE) FROM RESESTOCK WHERE IDLGNE = @idlgne AND IDLGNCMDCLIENT = @idlgncmdclient), 0) FROM LGNE WHERE LGNE.IDLGNE = @idlgne)
END
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.3 (the last script that creates or alters it).
CREATE function [dbo].[GET_ORDER_ID_FROM_IDRECE] (@idrece as int)
-- Retroune le numéro de commande d'une LGNE
returns int
as
begin

declare @ID int
set @ID=		(select 
	case when idtypee=19 then r.idkit_workorder else 
	case when idtypee=17 then idexc_cmdclient else
	case when idtypee=16 then idexc_cmdfour else
	case when idtypee=13 then idrep_cmdfour else
	case when idtypee=12 then idrep_cmdclient else
	case when idtypee=1 then idcmdfour else
	null
	end	end end end end end
	from rece r
	where r.idrece=@idrece)

	return @ID
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.3 (the last script that creates or alters it).
CREATE function [dbo].[GET_ORDER_NUMDOC_FROM_IDRECE] (@idrece as int)
-- Retroune le numéro de commande d'une LGNE
returns varchar(500)
as
begin

declare @NUMDOC varchar(500)
set @NUMDOC=		(select 
	case when idtypee=19 then kit_workorder.numdoc else 
	case when idtypee=17 then exc_cmdclient.numdoc else
	case when idtypee=16 then exc_cmdfour.numdoc else
	case when idtypee=13 then rep_cmdfour.numdoc else
	case when idtypee=12 then rep_cmdclient.numdoc else
	case when idtypee=1 then cmdfour.numdoc else
	null
	end	end end end end end
	from rece r
	left join cmdfour on idtypee=1 and cmdfour.idcmdfour=r.idcmdfour
	left join rep_cmdfour on idtypee=13 and rep_cmdfour.id=r.idrep_cmdfour
	left join rep_cmdclient on idtypee=12 and rep_cmdclient.id=r.idrep_cmdclient
	left join exc_cmdfour on idtypee=16 and exc_cmdfour.id=r.idexc_cmdfour
	left join exc_cmdclient on idtypee=17 and exc_cmdclient.id=r.idexc_cmdclient
	left join kit_workorder on idtypee=19 and kit_workorder.id=r.idkit_workorder
	where r.idrece=@idrece)

	return @NUMDOC
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.3 (the last script that creates or alters it).
CREATE function [dbo].[GET_ORDER_ID_FROM_IDLGNE] (@idlgne as int)
-- Retroune l'ID de commande d'une RECE
returns int
as
begin

declare @ID int
set @ID=		(select 
	case when idtypee=19 then r.idkit_workorder else 
	case when idtypee=17 then case when idexc_lgncmdclient>0 then idexc_cmdclient else null end else
	case when idtypee=16 then case when idexc_lgncmdfour>0 then idexc_cmdfour else null end else
	case when idtypee=13 then case when idrep_lgncmdfour>0 then idrep_cmdfour else null end else
	case when idtypee=12 then case when idrep_lgncmdclient>0 then idrep_cmdclient else null end else
	case when idtypee=1 then case when lgne.idlgncmdfour>0 then idcmdfour else null end else
	null
	end	end end end end end
	from lgne
	left join rece r on r.idrece=lgne.idrece
	where lgne.idlgne=@idlgne)

	return @ID
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.3 (the last script that creates or alters it).
CREATE function [dbo].[GET_ORDER_NUMDOC_FROM_IDLGNE] (@idlgne as int)
-- Retroune le NUMDOC de commande d'une RECE
returns varchar(500)
as
begin

declare @NUMDOC varchar(500)
set @NUMDOC=		(select 
	case when idtypee=19 then kit_workorder.numdoc else 
	case when idtypee=17 then exc_cmdclient.numdoc else
	case when idtypee=16 then exc_cmdfour.numdoc else
	case when idtypee=13 then rep_cmdfour.numdoc else
	case when idtypee=12 then rep_cmdclient.numdoc else
	case when idtypee=1 then cmdfour.numdoc else
	null
	end	end end end end end
	from lgne
	left join rece r on r.idrece=lgne.idrece
	left join cmdfour on idtypee=1 and cmdfour.idcmdfour=r.idcmdfour and lgne.idlgncmdfour>0
	left join rep_cmdfour on idtypee=13 and rep_cmdfour.id=r.idrep_cmdfour and lgne.idrep_lgncmdfour>0
	left join exc_cmdfour on idtypee=16 and exc_cmdfour.id=r.idexc_cmdfour and lgne.idexc_lgncmdfour>0
	left join exc_cmdclient on idtypee=17 and exc_cmdclient.id=r.idexc_cmdclient and lgne.idexc_lgncmdclient>0
	left join kit_workorder on idtypee=19 and kit_workorder.id=r.idkit_workorder
	left join rep_cmdclient on idtypee=12 and rep_cmdclient.id=r.idrep_cmdclient
	where lgne.idlgne=@idlgne)

	return @NUMDOC
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.3 (the last script that creates or alters it).
CREATE function [dbo].[GET_ORDER_ID_FROM_IDEXP] (@idexp as int)
-- Retroune l'ID de commande d'une RECE
returns int
as
begin

declare @ID int
set @ID=		(select 
	case when idtypes=19 then e.idkit_workorder else 
	case when idtypes=17 then idexc_cmdclient else
	case when idtypes=18 then idexc_cmdfour else
	case when idtypes=14 then idrep_cmdfour else
	case when idtypes=1 then idcmdclient else
	case when idtypes=15 then idrep_cmdclient else
	null
	end	end end end end end
	from exp e
	where e.idexp=@idexp)

	return @ID
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.69.3 (the last script that creates or alters it).
CREATE function [dbo].[GET_ORDER_NUMDOC_FROM_IDEXP] (@idexp as int)
-- Retroune le NUMDOC de commande d'une RECE
returns varchar(500)
as
begin

declare @NUMDOC varchar(500)
set @NUMDOC=		(select 
	case when idtypes=19 then kit_workorder.numdoc else 
	case when idtypes=17 then exc_cmdclient.numdoc else
	case when idtypes=18 then exc_cmdfour.numdoc else
	case when idtypes=14 then rep_cmdfour.numdoc else
	case when idtypes=15 then rep_cmdclient.numdoc else
	case when idtypes=1 then cmdclient.numdoc else
	null
	end	end end end end end
	from exp e
	left join cmdclient on idtypes=1 and cmdclient.idcmdclient=e.idcmdclient
	left join rep_cmdfour on idtypes=14 and rep_cmdfour.id=e.idrep_cmdfour
	left join exc_cmdfour on idtypes=18and exc_cmdfour.id=e.idexc_cmdfour
	left join exc_cmdclient on idtypes=17 and exc_cmdclient.id=e.idexc_cmdclient
	left join kit_workorder on idtypes=19 and kit_workorder.id=e.idkit_workorder
	left join rep_cmdclient on idtypes=15 and rep_cmdclient.id=e.idrep_cmdclient
	where e.idexp=@idexp)

	return @NUMDOC
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.72.2 (the last script that creates or alters it).
CREATE function [dbo].[GET_IDDEVISCLIENT_FROM_IDCMDCLIENT] (@idcmdclient as int)
returns int
as
begin
	return(select top 1 ld.iddevisclient
	from lgncmdclient lc
	left join lgndevisclient ld on ld.idlgndevisclient=lc.idlgndevisclient
	where lc.idcmdclient=@idcmdclient and (not ld.iddevisclient is null))
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.16 (the last script that creates or alters it).
CREATE function [dbo].[GET_OPERATEUR_FROM_IDCMDCLIENT] (@idcmdclient as int,@operateur as int)
returns varchar(1000)
as
begin
	return(select top 1 case when @Operateur=0 then operateur else isnull(u.libelle,'') end as OPERATEUR
	from lgncmdclient lc
	left join lgndevisclient ld on ld.idlgndevisclient=lc.idlgndevisclient
	left join devisclient d on d.iddevisclient=ld.iddevisclient
	left join VUSER_LIST u on u.id=d.idopstatut-- JDOE_09NOV09
	where lc.idcmdclient=@idcmdclient and (not ld.iddevisclient is null))
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.3.0 (the last script that creates or alters it).
-- La fonction pour calculer la disponibilité des marchandises
CREATE function [dbo].[Calcul_Goods_Availability_Date_A] (@idlgncmdfour int)
returns datetime
begin
/*
JDOE_08JAN09 :  Je ne sais pas pourquoi j'avais mis l'éligibilité....mais ici on meusure la RECEPTION PHYSIQUE !
return (select top 1 dateeligibilite from eligibilite left join lgne on lgne.idlgne=eligibilite.idlgne where lgne.idlgncmdfour=@idlgncmdfour order by dateeligibilite asc)
*/
return(select top 1 case when isnull(lgne.iddiscrepancy,0)>0 then datecorrection else isnull(datephysicallyreceived,daterece) end as GOODS_AVAILABILITY_DATE
from lgne 
left join rece on rece.idrece=lgne.idrece
left join discrepancy d on d.iddiscrepancy=lgne.iddiscrepancy and lgne.discrepancy=0
where lgne.idlgncmdfour=@idlgncmdfour
order by GOODS_AVAILABILITY_DATE desc)
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.3.0 (the last script that creates or alters it).
-- version  2.2.3.0
--if ((select valeur from const where nom = 'spm_distribution') = 1 AER ou 2 TGA)
--	begin
--		TODO
--	end
--go


-- La fonction pour calculer la disponibilité (ELIGIBILITE) des marchandises
-- JDOE_08JAN09 : utilisation de @idlgncmdclient lorsque la marchandise est un lot partagé pendant l'expédition
CREATE function [dbo].[Calcul_Goods_Availability_Date_B] (@idlgne int,@idlgncmdclient int)
returns datetime
begin
return (select top 1 dateeligibilite from eligibilite where idlgne=@idlgne and idlgncmdclient=@idlgncmdclient order by dateeligibilite asc)
/*
AVANT ELIGIBILITE
(select top 1 case when isnull(lgne.iddiscrepancy,0)>0 then datecorrection else isnull(datephysicallyreceived,daterece) end as GOODS_AVAILABILITY_DATE
from lgne 
left join rece on rece.idrece=lgne.idrece
left join discrepancy d on d.iddiscrepancy=lgne.iddiscrepancy and lgne.discrepancy=0
where lgne.idlgne=@idlgne
order by GOODS_AVAILABILITY_DATE desc)
*/
end
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.11 (the last script that creates or alters it).
CREATE function [dbo].[CALCUL_DELAIS] (@delaiscommande int,@typeorigine int)  
/*Si le typeorigine=1 (STOCK) un délais REQ de 0 accepte 2 jours de retard*/
returns integer
BEGIN 
if @typeorigine=1  and @delaiscommande=0 set @delaiscommande=2
return @delaiscommande
END
GO

-- Taken from the 010_SPMDBUpdater script of version 2.1.73.11 (the last script that creates or alters it).
CREATE function [dbo].[CALCUL_RETARD2] (@nbjourconstate int,@nbjourautorise int,@typeorigine int)  
/*Si le typeorigine=1 (STOCK) un délais REQ de 0 accepte 2 jours de retard*/
returns integer
BEGIN 
if @nbjourconstate is null return null
if @nbjourautorise is null return null
set @nbjourautorise=dbo.calcul_delais(@nbjourautorise,@typeorigine)
if @nbjourconstate>@nbjourautorise return @nbjourconstate-@nbjourautorise
return null
END
GO

-- Taken from the 010_SPMDBUpdater script of version 2.2.6.2 (the last script that creates or alters it).
CREATE   FUNCTION [dbo].[CalculFrais_lgne] (@IDLGNE int, @IDDeviseArrivee int,@Date smalldatetime)
RETURNS decimal(18,6) AS  
--JEAN_04MAR2010
--fc pour calculer les frais sur une LGNE (utilsation à généralisée)
--fc faite pour le nouvel inventaire qui prend en compte ce frais (l'ancien ignorait cette donnée)
--Si aucune devise arrivée n'est indiquée (0), les frais seront calculé dans la devise de la ligne
--Si aucune date de convertion n'est indiquée, c'est la date de la RF qui sera utilisée arrivée n'est indiquée (0), les frais seront calculé dans la devise de la ligne
BEGIN 

	-- Pour gagner du temps car de nombreux cas sans aucun frais
	if (select count(idfrais) from fraislgne where idlgne=@IDLGNE)=0 return 0.0
	
	--Si pas de date on prend celle de la RF
	if @Date is null set @date=(select daterece from lgne left join rece on rece.idrece=lgne.idrece where lgne.idlgne=@IDLGNE)
	--Si pas de devise on prend celle de la LGNE
	if @IDDeviseArrivee=0 set @IDDeviseArrivee=(select iddevise from lgne where idlgne=@IDLGNE)
	
	--On travail avec une date 'pure' (concept du bridge) donc sans heures !
	DECLARE @DATEPURE smalldatetime
	SET @DATEPURE=CONVERT(varchar,@date,10)
	
	RETURN (select sum(dbo.conversionDevise(VALEUR,iddevise,@IDDeviseArrivee,@DATEPURE,0)) from FRAISLGNE where IDLGNE=@IDLGNE)
END
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE   FUNCTION [dbo].[FC_VLGNCMDCLIENT_CALCULQTEREADYTOSHIP] (@idlgncmdclient	INT)  
RETURNS decimal(18,6) 
AS  
BEGIN 
	RETURN 
	(select isnull(sum(lgnssel.qteuombase),0) from lgnssel
      left join lgnexpclient on lgnexpclient.idlgns=lgnssel.idlgns
      left join vexp_shipdate e on e.idexp=lgnexpclient.idexp
      where lgnexpclient.idlgncmdclient=@idlgncmdclient and (e.shipdate is null)
      and (not e.datereadytoship is null) --DEVX_11MAY2010 : les not ready to ship sont cumulés dans la nouvelle colonne QTEPREPARED
      )
END
GO

-- Taken from the 010_SPMDBUpdater script of version 2.6.0.0 (the last script that creates or alters it).
CREATE FUNCTION [dbo].[FC_VLGNCMDCLIENT_CALCULQTEPREPARED] (@idlgncmdclient	INT)  
RETURNS decimal(18,6) 
AS  
BEGIN 
	RETURN 
	(select isnull(sum(lgnssel.qteuombase),0) from lgnssel
      left join lgnexpclient on lgnexpclient.idlgns=lgnssel.idlgns
      left join vexp_shipdate e on e.idexp=lgnexpclient.idexp
      where lgnexpclient.idlgncmdclient=@idlgncmdclient and (e.shipdate is null)
      and (e.datereadytoship is null) --DEVX_11MAY2010 : les not ready to ship sont cumulés dans la nouvelle colonne QTEPREPARED
      )
END
GO
