Imports System.Data.SqlClient

Imports TalvoVia.DataDefinition.KitDefinitions

Partial Public Class FRM_KitBuilderInfos
    Inherits System.Windows.Forms.Form

End Class
