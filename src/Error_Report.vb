''' <summary>
''' Fills in a web error-report form after the embedded browser finishes loading a page, putting the
''' stored error text into the comments box and a fixed title into the subject field.
''' </summary>
Public Class Error_Report

    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted

        Dim inputs As HtmlElementCollection = WebBrowser2.Document.GetElementsByTagName("textarea")
        For Each Input As HtmlElement In inputs
            ' Only elements named comments are filled, and every match receives the same text.
            If Input.GetAttribute("name") = "comments" Then
                Input.SetAttribute("value", errortext)

            End If
        Next

        Dim inputs2 As HtmlElementCollection = WebBrowser2.Document.GetElementsByTagName("input")
        For Each Input2 As HtmlElement In inputs2
            ' Every input named subject gets the fixed report title; all other fields keep what
            ' the page loaded.
            If Input2.GetAttribute("name") = "subject" Then
                Input2.SetAttribute("value", "MP3 Library Player Error Report")

            End If
        Next
    End Sub
End Class
