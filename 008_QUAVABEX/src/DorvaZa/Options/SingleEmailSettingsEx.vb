' Adds a copy constructor and an equality test, over the same three properties, to the
' single-email settings.
Namespace DorvaZa.Options
Public Class SingleEmailSettingsEx
   Inherits SingleEmailSettings
#Region "Init"
   Public Sub New()
      MyBase.New()
   End Sub
#End Region
#Region "ctor"
   ''' <summary>
   ''' opt must not be Nothing, while IsEqual returns False for Nothing.
   ''' </summary>
   Public Sub New(ByVal opt As SingleEmailSettings)
      MyBase.New()
      Me.ConfirmSendSingleEmail = opt.ConfirmSendSingleEmail
      Me.PromptSingleEmailSent = opt.PromptSingleEmailSent
      Me.ExpireSentEmailDays = opt.ExpireSentEmailDays
   End Sub
#End Region
#Region "Methods"
   Public Function IsEqual(ByVal opt As SingleEmailSettings) As Boolean
      If opt Is Nothing Then Return False
      Return Me.ConfirmSendSingleEmail = opt.ConfirmSendSingleEmail AndAlso
             Me.PromptSingleEmailSent = opt.PromptSingleEmailSent AndAlso
             Me.ExpireSentEmailDays = opt.ExpireSentEmailDays
   End Function
#End Region
End Class

End Namespace
