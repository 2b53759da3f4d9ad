' Holds a wizard's mode with its back, next and current state numbers, plus constants for the
' back, next and finish modes.
Namespace QUAVABEX
Module modWizard

    Public Structure WizardType
        Dim Mode As Integer
        Dim BackState As Integer
        Dim NextState As Integer
        Dim CurrentState As Integer
    End Structure

    Public Const WIZM_BACK As Integer = 0
    Public Const WIZM_NEXT As Integer = 1
    Public Const WIZM_FINISH As Integer = 2

End Module
End Namespace
