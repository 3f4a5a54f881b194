Imports Microsoft.Win32

''' <summary>
''' Connection settings of the database, kept in the current user's registry under
''' HKEY_CURRENT_USER\Software\SPM\DataBase. Serializable so that RSConfigBD can hand it over a
''' remoting call.
''' </summary>
<Serializable()> _
Public Class Params

    Private Const CLE_REGISTRE As String = "Software\SPM\DataBase"

    Private m_workStation As String = ""
    Private m_user As String = ""
    Private m_pwd As String = ""
    Private m_dataSource As String = ""
    Private m_base As String = ""
    Private m_picturePath As String = ""

    Public Property WorkStation() As String
        Get
            Return m_workStation
        End Get
        Set(ByVal value As String)
            m_workStation = value
        End Set
    End Property

    Public Property User() As String
        Get
            Return m_user
        End Get
        Set(ByVal value As String)
            m_user = value
        End Set
    End Property

    Public Property Pwd() As String
        Get
            Return m_pwd
        End Get
        Set(ByVal value As String)
            m_pwd = value
        End Set
    End Property

    Public Property DataSource() As String
        Get
            Return m_dataSource
        End Get
        Set(ByVal value As String)
            m_dataSource = value
        End Set
    End Property

    Public Property Base() As String
        Get
            Return m_base
        End Get
        Set(ByVal value As String)
            m_base = value
        End Set
    End Property

    Public Property PicturePath() As String
        Get
            Return m_picturePath
        End Get
        Set(ByVal value As String)
            m_picturePath = value
        End Set
    End Property

    ''' <summary>
    ''' Loads every setting from the registry; a missing key or value reads as an empty string.
    ''' </summary>
    Public Sub ReadFromRegistry()
        Dim cle As RegistryKey = Registry.CurrentUser.OpenSubKey(CLE_REGISTRE)
        If cle Is Nothing Then
            m_workStation = "" : m_user = "" : m_pwd = "" : m_dataSource = "" : m_base = "" : m_picturePath = ""
            Return
        End If
        Try
            m_workStation = CStr(cle.GetValue("WorkStation", ""))
            m_user = CStr(cle.GetValue("User", ""))
            m_pwd = CStr(cle.GetValue("Pwd", ""))
            m_dataSource = CStr(cle.GetValue("DataSource", ""))
            m_base = CStr(cle.GetValue("Base", ""))
            m_picturePath = CStr(cle.GetValue("PicturePath", ""))
        Finally
            cle.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves every setting in the registry, creating the key when needed.
    ''' </summary>
    Public Sub WriteInRegistry()
        Dim cle As RegistryKey = Registry.CurrentUser.CreateSubKey(CLE_REGISTRE)
        Try
            cle.SetValue("WorkStation", If(m_workStation, ""))
            cle.SetValue("User", If(m_user, ""))
            cle.SetValue("Pwd", If(m_pwd, ""))
            cle.SetValue("DataSource", If(m_dataSource, ""))
            cle.SetValue("Base", If(m_base, ""))
            cle.SetValue("PicturePath", If(m_picturePath, ""))
        Finally
            cle.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The picture folder as saved in the registry (what WriteInRegistry last stored).
    ''' </summary>
    Public Function GetPicturePathFromRegistry() As String
        Dim cle As RegistryKey = Registry.CurrentUser.OpenSubKey(CLE_REGISTRE)
        If cle Is Nothing Then Return ""
        Try
            Return CStr(cle.GetValue("PicturePath", ""))
        Finally
            cle.Close()
        End Try
    End Function

End Class
