' Lists the variable section's start and finish markers, its apostrophe comment marker and the
' three type keywords INTEGER, DOUBLE and STRING, all in upper case.
Option Strict On
Option Explicit On

Namespace Ixreria
    Module VariableSection
        Public Const Start          As String = "VARIABLE_START"
        Public Const Finish         As String = "VARIABLE_FINISH"
        Public Const Comment        As String = "'"

        Public Const VarInteger     As String = "INTEGER"
        Public Const VarDouble      As String = "DOUBLE"
        Public Const VarString      As String = "STRING"
    End Module
End Namespace
