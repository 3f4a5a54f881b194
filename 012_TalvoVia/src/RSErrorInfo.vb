' Reads and clears the error rows that the ERREUR table holds for one session, found by the
' negated session number. GetInfoError uses the Mode value to pick which lookup table the CHAMPS1
' column of each error row points into. It joins to that table to turn the key into a readable
' label, and returns the label with CHAMPS2 as a DataSet. DelInfoError deletes the same session's
' rows inside a transaction. Both methods share one CDBAccess field, opening it at the start of
' each call and closing it in a Finally block.
Imports System.Data.SqlClient
Imports AMS_DBTools

Public Class RSErrorInfo
    Inherits RSSPM

    ''' <summary>
    ''' Created once with the object and shared by both methods, each of which opens and closes it
    ''' within a single call.
    ''' </summary>
    Private dbAccess As CDBAccess = New CDBAccess

    ''' <summary>
    ''' Builds a SELECT for the given Mode and returns its DataSet. Every query filters on IDSESSION
    ''' equal to the negated argument: 42 concatenates to "IDSESSION = -42", while -42 concatenates
    ''' to "IDSESSION = 42". Most cases return two columns, a label aliased LIBELLE and CHAMPS2.
    ''' </summary>
    Public Function GetInfoError(ByVal Mode As Mode, ByVal IDSessionErreur As Integer) As DataSet

        ' Starts as an empty DataSet, so a Mode that matches no Case below returns an empty result
        ' rather than Nothing.
        Dim ds As New DataSet

        ' Opened before the Try, so if opening fails the exception leaves without the Finally's
        ' closeBase running.
        dbAccess.openBase()
        Try
        ' Each INNER JOIN drops error rows whose CHAMPS1 has no match in the joined table, so a
        ' result can hold fewer rows than ERREUR holds for the session.
        Select Case Mode
            Case Mode.ChapitreATA

                ' ChapitreATA reads CHAMPS1 itself as the label, with no join, so every error row
                ' of the session comes back.
                ds = dbAccess.executeRequeteSelect("SELECT CHAMPS1 AS LIBELLE, CHAMPS2 FROM ERREUR WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Chapitre

                ' Most cases from here share one shape: the joined table's ID column is matched
                ' against CHAMPS1 and its LIBELLE column becomes the label.
                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN CHAPITREATA ON CHAPITREATA.IDCHAPITREATA = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Caract

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN CARACT ON CARACT.IDCARACT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Certification

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN CERTIFICATION ON CERTIFICATION.IDCERTIFICATION = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.CertifFourCat

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN CERTIFFOURCAT ON CERTIFFOURCAT.IDCERTIFFOURCAT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.CertifFourCode

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN CERTIFFOURCODE ON CERTIFFOURCODE.IDCERTIFFOURCODE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Cond

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN COND ON COND.IDCOND = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Frais

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN FRAIS ON FRAIS.IDFRAIS = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Pays

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN PAYS ON PAYS.IDPAYS = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Devise

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN DEVISE ON DEVISE.IDDEVISE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.TitreTarif

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TITRETARIF ON TITRETARIF.IDTITRETARIF = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            ' DelaiGIP reads the DELAISPAIEMENT table, so the Mode name and the table name differ
            ' here.
            Case Mode.DelaiGIP

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN DELAISPAIEMENT ON DELAISPAIEMENT.IDDELAISPAIEMENT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Description

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Documentation

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN DOCUMENTATION ON DOCUMENTATION.IDDOCUMENTATION = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Effectivite

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN EFFECTIVITE ON EFFECTIVITE.IDEFFECTIVITE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Famille

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN FAMILLE ON FAMILLE.IDFAMILLE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Incoterm

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN INCOTERM ON INCOTERM.IDINCOTERM = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.LicenceImport

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN LICENCEIMPORT ON LICENCEIMPORT.IDLICENCEIMPORT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Localisation

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN LOCALISATION ON LOCALISATION.IDLOCALISATION = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.TypeActionMaint

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TYPEACTIONMAINT ON TYPEACTIONMAINT.IDTYPEACTIONMAINT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.MileSpec

                ' MileSpec reads the MILSPEC table, another case where the Mode name and the table
                ' name differ.
                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN MILSPEC ON MILSPEC.IDMILSPEC = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.ModePaiement

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN MODEPAIEMENT ON MODEPAIEMENT.IDMODEPAIEMENT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.OTANSpec

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN OTANSPEC ON OTANSPEC.IDOTANSPEC = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.AutreSpec

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN AUTRESPEC ON AUTRESPEC.IDAUTRESPEC = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.UOM

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN UOM ON UOM.IDUOM = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Credibilite

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN CREDIBILITE ON CREDIBILITE.IDCREDIBILITE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.TypeInterChange

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TYPEINTERCHANGE ON TYPEINTERCHANGE.IDTYPEINTERCHANGE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.RelationTypeInterchange

                ' This table is joined on IDRELATION, not on an ID column named after the table as
                ' in the other joins.
                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN RELATIONTYPEINTERCHANGE ON RELATIONTYPEINTERCHANGE.IDRELATION = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.TVA

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TVA ON TVA.IDTVA = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            ' Tiers, Client, Fournisseur, Prospect and ResponsableGca all run the same query
            ' against TIERS and label each row with its CODE, so these Mode values give identical
            ' results.
            Case Mode.Tiers

                ds = dbAccess.executeRequeteSelect("SELECT CODE AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TIERS ON TIERS.IDTIERS = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Client

                ds = dbAccess.executeRequeteSelect("SELECT CODE AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TIERS ON TIERS.IDTIERS = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Article

                ' Articles come from REF and are labelled by PN instead of LIBELLE.
                ds = dbAccess.executeRequeteSelect("SELECT PN AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN REF ON REF.IDREF = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Fournisseur

                ds = dbAccess.executeRequeteSelect("SELECT CODE AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TIERS ON TIERS.IDTIERS = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Prospect

                ds = dbAccess.executeRequeteSelect("SELECT CODE AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TIERS ON TIERS.IDTIERS = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Adresse

                ' The doubled quotes are VB escaping: the SQL text receives PRENOM + " " + NOM,
                ' combining two columns of the CONTACT row.
                ds = dbAccess.executeRequeteSelect("SELECT PRENOM + "" "" + NOM AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN CONTACT ON CONTACT.IDCONTACT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.ResponsableGca

                ds = dbAccess.executeRequeteSelect("SELECT CODE AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TIERS ON TIERS.IDTIERS = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.DevisCli

                ' The document modes DevisCli, BonCde, CmdCli and Facture label rows by NUMDOC;
                ' BonCde joins the RECE table.
                ds = dbAccess.executeRequeteSelect("SELECT NUMDOC AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN DEVISCLIENT ON DEVISCLIENT.IDDEVISCLIENT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.BonCde

                ds = dbAccess.executeRequeteSelect("SELECT NUMDOC AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN RECE ON RECE.IDRECE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.CmdCli

                ds = dbAccess.executeRequeteSelect("SELECT NUMDOC AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.LGNCMDCLIENT

                ' Builds a composite label from four joined tables (CMDCLIENT.NUMDOC, REF.PN,
                ' COND.LIBELLE and the UOM row picked by IDUOMV), separated by slashes, so values
                ' A, B, C, D give "A/B/C/D". An order line missing any of those joins is dropped.
                ' The expression has no alias, so this column is not named LIBELLE.
                ds = dbAccess.executeRequeteSelect("SELECT CMDCLIENT.NUMDOC + '/' + REF.PN + '/' + COND.LIBELLE + '/' + UOM.LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = ERREUR.CHAMPS1 INNER JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT INNER JOIN REF ON REF.IDREF = LGNCMDCLIENT.IDREF INNER JOIN COND ON COND.IDCOND = LGNCMDCLIENT.IDCOND INNER JOIN UOM ON UOM.IDUOM = LGNCMDCLIENT.IDUOMV " & " WHERE IDSESSION = " & -IDSessionErreur, -1)


            Case Mode.Format

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN FORMAT ON FORMAT.IDFORMAT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Soustypedocument

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN SOUSTYPEDOC ON SOUSTYPEDOC.IDSOUSTYPEDOC = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Categorie

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN CATEGORIE ON CATEGORIE.IDCATEGORIE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Departement

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN DEPARTEMENT ON DEPARTEMENT.IDDEPARTEMENT = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.DevisFour

                ' DevisFour labels by the CODE column of DEVISFOUR, not by NUMDOC as the other
                ' document modes do.
                ds = dbAccess.executeRequeteSelect("SELECT CODE AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN DEVISFOUR ON DEVISFOUR.IDDEVISFOUR = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Inspection

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN INSPECTION ON INSPECTION.IDINSPECTION = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Prestation

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN PRESTATION ON PRESTATION.IDPRESTATION = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Typee

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TYPEE ON TYPEE.IDTYPEE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Types

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN TYPES ON TYPES.IDTYPES = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Facture

                ds = dbAccess.executeRequeteSelect("SELECT NUMDOC AS LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN FACTURE ON FACTURE.IDFACTURE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.Banette

                ds = dbAccess.executeRequeteSelect("SELECT LIBELLE, CHAMPS2 FROM ERREUR INNER JOIN BANETTE ON BANETTE.IDBANETTE = ERREUR.CHAMPS1 WHERE IDSESSION = " & -IDSessionErreur, -1)

            Case Mode.NONE

                ' NONE returns the raw CHAMPS1 value under its own column name, so callers get
                ' CHAMPS1 rather than LIBELLE as the first column.
                ds = dbAccess.executeRequeteSelect("SELECT  CHAMPS1, CHAMPS2 FROM ERREUR WHERE IDSESSION = " & -IDSessionErreur, -1)

        End Select

        Finally
            ' Runs whether the query succeeded or threw, so the connection opened above is closed
            ' on every path through the Try; query exceptions still reach the caller.
            dbAccess.closeBase()
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Deletes every ERREUR row whose IDSESSION equals the negated argument, the same filter
    ''' GetInfoError uses, so passing one value to both clears exactly what GetInfoError returned.
    ''' </summary>
    Public Sub DelInfoError(ByVal IDSessionErreur As Integer)
        dbAccess.openBase()
        ' The transaction is kept on dbAccess, and Commit and Rollback below go through that
        ' property; like openBase, this step sits outside the Try, so a failure here propagates
        ' without closeBase.
        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try
            ' A session with no rows deletes nothing and still commits.
            dbAccess.executeRequeteAction("DELETE FROM ERREUR WHERE IDSESSION = " & -IDSessionErreur, -1)
            dbAccess.transaction.Commit()

        Catch ex As Exception
            ' The exception is swallowed after rolling back, so the caller cannot tell a failed
            ' delete from a successful one.
            dbAccess.transaction.Rollback()

        Finally
            ' Closes the connection after either commit or rollback.
            dbAccess.closeBase()
        End Try
    End Sub


    ''' <summary>
    ''' The service name comes from ToString on this instance rather than from a fixed string.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString()
    End Function


End Class
