Imports System.Web
Imports System.Web.UI

Namespace Pelravia.UserControls

    ''' <summary>
    ''' The message box of the master page. Show puts a message and its type in the box of the page
    ''' that is sent back for the current request; DisplayNone hides it.
    ''' </summary>
    Public Class MessageBox
        Inherits Control

        Public Enum eMessageType
            Information
            [Error]
            Success
        End Enum

        Private Const MessageKey As String = "Pelravia.UserControls.MessageBox"

        Public Shared Sub Show(ByVal message As String, Optional ByVal messageType As eMessageType = eMessageType.Information)
            HttpContext.Current.Items(MessageKey) = Tuple.Create(message, messageType)
        End Sub

        Public Shared Sub DisplayNone()
            HttpContext.Current.Items.Remove(MessageKey)
        End Sub

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            Dim shown = TryCast(Context.Items(MessageKey), Tuple(Of String, eMessageType))
            If shown Is Nothing Then Return
            writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID)
            writer.AddAttribute(HtmlTextWriterAttribute.Class, "messagebox " & shown.Item2.ToString().ToLowerInvariant())
            writer.RenderBeginTag(HtmlTextWriterTag.Div)
            writer.RenderBeginTag(HtmlTextWriterTag.Strong)
            writer.WriteEncodedText(shown.Item2.ToString() & ": ")
            writer.RenderEndTag()
            writer.WriteEncodedText(shown.Item1)
            writer.RenderEndTag()
        End Sub

    End Class

End Namespace
