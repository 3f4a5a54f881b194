' Builds the part-number import wizard by registering its screens, in order, on the shared data
' object passed to the base class. The welcome and file-import screens come first, then
' column-selection and confirmation screens for each attribute, with preview and end last. The
' order of the addStep calls is the order the screens run in. Every error is reported through one
' localized message.
Option Explicit On
Imports AMS_Wizard
Imports AMS_Wizard.userControl_ws_Param

Public Class CWizardProcess_PNImport
    Inherits CWizardProcess
    Public Sub New(ByVal dataobject As Object)
        MyBase.New(dataobject, "PN import", My.Resources.operator_48)
        addStep(New usr_PNImport_welcome_2, True)
        addStep(New usr_PNImport_import_2, True)
        addStep(New usr_PNImport_pn_2, True)
        addStep(New usr_PNImport_pn_confirmation, True)
        addStep(New usr_PNImport_description, True)
        addStep(New usr_PNImport_description_confirmation, True)
        addStep(New usr_PNImport_family, True)
        addStep(New usr_PNImport_fabriquant_2, True)
        addStep(New usr_PNImport_UOM, True)
        addStep(New usr_PNImport_effectivite, True)
        addStep(New usr_PNImport_serialise, True)
        addStep(New usr_PNImport_serialise_confirmation, False)
        addStep(New usr_PNImport_reparable, True)
        addStep(New usr_PNImport_reparable_confirmation, False)
        addStep(New usr_PNImport_rotable, True)
        addStep(New usr_PNImport_rotable_confirmation, False)
        addStep(New usr_PNImport_Preview, True)
        addStep(New usr_PNImport_end, True)
    End Sub

    ''' <summary>
    ''' Ignores the exception it receives and always returns the same localized "file used by
    ''' another process" text.
    ''' </summary>
    Public Overrides Function getErrorText(ByVal ex As System.Exception) As String
        Return GetLocalStr("Error_FileUsedByAnotherProcess")
    End Function


End Class
