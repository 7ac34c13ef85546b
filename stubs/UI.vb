' Stand-in for the framework's localization, messaging and security settings: plain values that
' AppMain sets or reads, and the permission type that the business objects pass on.
Namespace UI

   Public NotInheritable Class Localization

      Public Shared Property MessageKeyType As Messaging.MessageKeyDataType
      Public Shared Property MessageLocaleID As Integer

      ''' <summary>
      ''' Answers the id of the machine's current UI language.
      ''' </summary>
      Public Shared Function GetActiveLanguage(ByVal ApplicationKey As String) As Integer
         Return Globalization.CultureInfo.CurrentUICulture.LCID
      End Function

   End Class

End Namespace

Namespace Messaging

   Public Enum MessageKeyDataType
      NumericKey
   End Enum

End Namespace

Namespace Security

   Public Class PermissionInfo
   End Class

End Namespace
