' Describes one stored picture file and maps between its fields and its file name, in two layouts:
' PN_<name> for reference entries, and IN_ followed by five underscore-separated fields and then
' the name for the rest. GetInfos parses a full path into the fields, getRealFileName rebuilds the
' name from them, and Save writes the wrapped image under that name. Slashes are stored as dashes
' on disk, so getRealFileName turns "/" into "-", and GetInfos turns "-" back into "/" for the
' name of IN files.
Imports System.Drawing

<Serializable()> _
Public Class CFileInfos_SPM
    Inherits TelteRel.CFileInfos

#Region "Members"

    Private m_sn As String
    ReadOnly Property SN() As String
        Get
            Return m_sn
        End Get
    End Property
    Private m_in As String
    ReadOnly Property BN() As String
        Get
            Return m_bn
        End Get
    End Property
    Private m_bn As String
    ReadOnly Property [IN]() As String
        Get
            Return m_in
        End Get
    End Property
    Private m_cond As String
    ReadOnly Property Cond() As String
        Get
            Return m_cond
        End Get
    End Property
    Private m_lgne As String
    ReadOnly Property Lgne() As String
        Get
            Return m_lgne
        End Get
    End Property

    Private m_isRef As Boolean
    ReadOnly Property isRef() As Boolean
        Get
            Return m_isRef
        End Get
    End Property

#End Region

#Region "Construction / Destruction"

    Sub New()
        MyBase.New()
    End Sub
    Sub New(ByVal name As String, ByVal data As CImageWrapper, ByVal sn As String, ByVal bn As String, ByVal [in] As String, ByVal cond As String, ByVal idlgne As String, ByVal isRef As Boolean)

        MyBase.New(name, data)

        m_sn = sn
        m_bn = bn
        m_in = [in]
        ' Cond is kept with slashes in memory; getRealFileName turns them back into dashes when it
        ' builds the file name.
        m_cond = cond.Replace("-", "/")
        m_lgne = idlgne
        m_isRef = isRef
    End Sub

    Public Overrides Function GetInfos(ByVal FullFilePath As String) As Boolean
        If MyBase.GetInfos(FullFilePath) = False Then Return False

        ' Takes the text after the last backslash, so only backslash-separated paths are split
        ' correctly.
        Dim fileName As String = FullFilePath.Split("\"c)(FullFilePath.Split("\"c).Length - 1)
        '--
        '--    PN_<codevalidee>
        '--    IN_<sousnumero>_<basenumero>_<ins>_<condit>_<lignedenom>_<codevalidee>
        '--
        If fileName.StartsWith("PN") Then
            ' Pays
            m_isRef = True
            ' Skips the three characters of "PN_"; here the name keeps any dashes as they are.
            m_name = fileName.Substring(3)
        ElseIf fileName.StartsWith("IN") Then

            ' Instrument
            m_isRef = False

            Dim data() As String = fileName.Split("_"c)

            m_sn = data(1)
            m_bn = data(2)
            m_in = data(3)
            m_cond = data(4)
            m_lgne = data(5)

            ' The name's offset is the summed field lengths plus five underscores. For example,
            ' "IN_a_bb_c_d_e_Name" gives 2+1+2+1+1+1+5 = 13, and Substring(14) skips the sixth
            ' underscore to yield "Name", so underscores inside the name survive.
            Dim nLen As Integer = data(0).Length + data(1).Length + data(2).Length + data(3).Length + data(4).Length + data(5).Length + 5 'noms + 5 séparateurs: "_"

            m_name = fileName.Substring(nLen + 1).Replace("-", "/")
        ElseIf fileName.ToUpper.StartsWith("TH") Then
            Return False
        Else
            ' Any other prefix throws, and the message lists the directory's files to show which
            ' names were found.
            Dim msg As String
            msg = "CFileInfos_SPM.getInfos : debut de nom '" & fileName.Substring(0, 2) & "' inconnu" & vbNewLine
            msg &= "FullFilePath : " & FullFilePath & vbNewLine
            Dim dir As String = FullFilePath.Substring(0, FullFilePath.LastIndexOf("\"c))
            msg &= "Files in directory " & dir & vbNewLine
            For Each fic As String In My.Computer.FileSystem.GetFiles(dir)
                msg &= "- " & fic & vbNewLine
            Next
            Throw New Exception(msg)
        End If

        Return True

    End Function

    Public Overrides Function getRealFileName() As String
        Dim name As String = ""

        If isRef = True Then
            name = "PN_" & m_name
        Else
            name = "IN_" & m_sn & "_" & m_bn & "_" & m_in & "_" & m_cond & "_" & m_lgne & "_" & m_name
        End If

        Return name.Replace("/", "-")
    End Function

    Public Overrides Function Save(ByVal folder As String) As Boolean

        ' folder is joined to the name without a separator, so it must already end with one; an
        ' existing file is never overwritten and yields False.
        If My.Computer.FileSystem.FileExists(folder & getRealFileName) Then
            Return False
        Else

            Dim img As Image = CType(m_data, CImageWrapper).ToImage

            img.Save(folder & getRealFileName())

            Return True
        End If


    End Function

#End Region


End Class
