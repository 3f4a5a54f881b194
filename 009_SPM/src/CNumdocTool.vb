Imports SPM_Core.Module1
Imports SPM_Core

''' <summary>
''' Takes numbers from the per-site counter for one sub-type of "ORD" documents and releases the
''' reservation of the number being replaced.
''' </summary>
Public Class CNumdocTool

#Region "CStructs"
    Public Structure NumResult
        Public IDFormat As Integer
        Public Numdoc As String
    End Structure
#End Region

#Region "Private properties"
    ''' <summary>
    ''' Type de document ORD/PRV/FAC
    ''' </summary>
    ''' <remarks></remarks>
    Private m_typeDoc As String
    Private m_lastIdSite As Integer
    Private m_lastFormat As Integer
    Private m_isFirst As Boolean = True
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Cree un cache de numéros de commande pour le typeDoc envoyé.
    ''' </summary>
    ''' <param name="TypeDoc"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal TypeDoc As String)
        m_typeDoc = TypeDoc
    End Sub

    ''' <summary>
    ''' Retourne un numdoc à partir de la cremaillère. Annule le doc courant passé en paramètre
    ''' </summary>
    ''' <param name="idSite">Correspond à l'idSite du nouveau document</param>
    ''' <param name="currentNumdoc">Correspond au numéro de document courant à 
    ''' annuler s'il a une cremaillère affectée</param>
    ''' <returns>Retourne une instance de NumResult</returns>
    ''' <remarks></remarks>
    Public Function getNumdoc(ByVal idSite As Integer, ByVal currentNumdoc As String, Optional ByVal dontAnnule As Boolean = False) As NumResult
        ' Kept before getFormat can overwrite m_lastIdSite, so the old number is cancelled against
        ' its own site.
        Dim tmpLastSite As Integer = m_lastIdSite
        Dim wasFirst As Boolean = m_isFirst
        ' The first call has no earlier reservation to cancel. With dontAnnule the old number is
        ' released only after the new one is taken.
        If Not m_isFirst Then
            If Not dontAnnule Then tryToAnnuleResa(m_lastIdSite, currentNumdoc)
        End If
        Dim res As NumResult
        m_isFirst = False
        res.IDFormat = getFormat(idSite)
        res.Numdoc = rs_DocType.getNextDocNumber(res.IDFormat, False)

        If dontAnnule AndAlso Not wasFirst Then tryToAnnuleResa(tmpLastSite, currentNumdoc)

        Console.WriteLine("GetNumdoc : idSite = '" & idSite & "', currentNumdoc : '" & currentNumdoc & "', new numdoc : '" & res.Numdoc & "'")

        Return res
    End Function

    ''' <summary>
    ''' Tente d'annuler la résa à la dernière valeur de résa connue
    ''' </summary>
    ''' <param name="idSite"></param>
    ''' <param name="numero"></param>
    ''' <remarks></remarks>
    Public Sub tryToAnnuleResa(ByVal idSite As Integer, ByVal numero As String)
        rs_DocType.tryToAnnuleResa(getFormat(idSite), numero, 0)
        Console.WriteLine("TryToAnnuleResa : idSite = '" & idSite & "', Numdoc Annulé : '" & numero & "'")
    End Sub

    ''' <summary>
    ''' Permet de régler l'attitude suivant l'état du formulaire.
    ''' </summary>
    ''' <param name="idSite"></param>
    ''' <param name="numero"></param>
    ''' <param name="modeOuverture">Etat du formulaire</param>
    ''' <remarks></remarks>
    Public Sub onDocClose(ByVal idSite As Integer, ByVal numero As String, ByVal modeOuverture As ModeOuverture)
        ' Only a document still being created gives its number back on close.
        If modeOuverture = ModeOuverture.Creation Then
            tryToAnnuleResa(idSite, numero)
        End If
        Console.WriteLine("onDocClose : idSite = '" & idSite & "', Numdoc : '" & numero & "', modeOuverture : '" & modeOuverture.ToString & "'")
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Retourne l'id Format d'un sous type doc + machine de production en cours
    ''' </summary>
    ''' <param name="idSite"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getFormat(ByVal idSite As Integer) As Integer
        Console.WriteLine("GetFormat : idSite = '" & idSite & "'")

        ' The format is read again only when the site changes. An idSite of 0 or less keeps the
        ' last format.
        If idSite <> m_lastIdSite And idSite > 0 Then
            Dim ds As DataSet

            ds = rs_DocType.getFormatSubTypeDoc("ORD", m_typeDoc, idSite)
            ' Exactly one format must exist for this sub-type and site. Zero or several throw, and
            ' the id is taken from the first column.
            If ds.Tables(0).Rows.Count <> 1 Then
                Throw New Exception("CNumdocTool.getFormat : '" & ds.Tables(0).Rows.Count & "' formats définit pour typeDoc : 'ORD', sousTypeDoc : '" & m_typeDoc & "', idSite : '" & idSite & "'")
            End If
            m_lastFormat = ds.Tables(0).Rows(0)(0)
            m_lastIdSite = idSite

        End If

        Return m_lastFormat

    End Function
#End Region

End Class
