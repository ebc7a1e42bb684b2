Imports System.IO
Imports System.Text
Imports System.Web.UI

Namespace ASP
    ' The page's string resource: its static markup, the UTF-8 file InsideTheatreScreen.aspx.html embedded in App.dll.
    ' These members shadow TemplateControl's, so the compiled page's calls read the markup from that file.
    Partial Class theatre_insidetheatrescreen_aspx
        Private _stringResource As Byte()

        Protected Shadows Function ReadStringResource() As Object
            Using resource As Stream = GetType(theatre_insidetheatrescreen_aspx).Assembly.GetManifestResourceStream("InsideTheatreScreen.aspx.html"), buffer As New MemoryStream
                resource.CopyTo(buffer)
                Return buffer.ToArray()
            End Using
        End Function

        Protected Shadows Sub SetStringResourcePointer(ByVal stringResourcePointer As Object, ByVal maxResourceOffset As Integer)
            _stringResource = stringResourcePointer
        End Sub

        Public Shadows Function CreateResourceBasedLiteralControl(ByVal offset As Integer, ByVal size As Integer, ByVal fAsciiOnly As Boolean) As LiteralControl
            Return New LiteralControl(Encoding.UTF8.GetString(_stringResource, offset, size))
        End Function

        Protected Shadows Sub WriteUTF8ResourceString(ByVal output As HtmlTextWriter, ByVal offset As Integer, ByVal size As Integer, ByVal fAsciiOnly As Boolean)
            output.Write(Encoding.UTF8.GetString(_stringResource, offset, size))
        End Sub
    End Class
End Namespace
