Imports System.Web.Hosting
Imports System.Xml.Linq

Public NotInheritable Class ApplicationHelper

    ''' <summary>The text that App_Data/Messages.xml holds for the page, key and message number.</summary>
    Public Shared Function GetMessage(ByVal pageName As String, ByVal key As String, ByVal messageId As Integer) As String
        ' The XML file is read and parsed again on every call, with no caching.
        Dim messages As XDocument = XDocument.Load(HostingEnvironment.MapPath("~/App_Data/Messages.xml"))
        For Each message As XElement In messages.Root.Elements("Message")
            If message.@Page = pageName AndAlso message.@Key = key AndAlso CInt(message.@Id) = messageId Then Return message.Value
        Next
        ' With no matching Message the result is an empty string, not Nothing; the first match in
        ' document order wins.
        Return String.Empty
    End Function

End Class
