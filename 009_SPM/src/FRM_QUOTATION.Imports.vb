#Region "Imports"

Imports System.Data.OleDb

Imports VB = Microsoft.VisualBasic
Imports CultureInfo = System.Globalization.CultureInfo

Imports SPM_WPF.modOptions
Imports SPM_WPF.modProductFileTools

Imports SC = System.Convert

Imports SPM.Estimation
Imports SPM.CRLightSyntheseDimRules
Imports SPM.CacheTools
Imports SPM_Core.CacheTools.Tiers

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Imports System.Windows.Forms.Integration
Imports System.Windows

#End Region

Partial Public Class FRM_QUOTATION
    Inherits System.Windows.Forms.Form


#Region "Menus Contextuels"

    'MNGT DES DEVISES

    'MNGT DES PN INCONNU

#End Region

End Class
