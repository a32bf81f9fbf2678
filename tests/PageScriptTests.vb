Imports System.Diagnostics
Imports System.Text.RegularExpressions

''' <summary>
''' The page's static markup and script come from its string resource, with the server's values
''' written between the chunks: the script that the browser gets must parse and hold the functions
''' that the code-behind and the markup call.
''' </summary>
Public Class PageScriptTests

    <Fact>
    Public Sub PageScriptParsesForEachStoreSettingAndARequisition()
        ' each page with the BatchSelection that its store writes into the script
        Dim pages As New Dictionary(Of String, Tuple(Of PageClient, String)) From {
            {"ST01", Tuple.Create(PageClient.SignedIn("U01", "ST01"), "N")},
            {"ST02 (selects batches)", Tuple.Create(PageClient.SignedIn("U01", "ST02"), "Y")},
            {"ST01 requisition 000001", Tuple.Create(PageClient.SignedIn("U01", "ST01", "?Req_No=000001"), "N")}}
        For Each entry In pages
            Dim html As String = entry.Value.Item1.Html
            Dim blocks = Regex.Matches(html, "<script\b(?![^>]*\bsrc=)[^>]*>(.*?)</script>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim script As String = String.Join(vbLf & ";" & vbLf, blocks.Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
            For Each name In {"ShowError", "SetQuantity", "setPageHeight", "SetDropDown", "SetDialog", "SetQuantityEditMode", "CheckDecimalPlaces", "setRowIndicationForItem", "TriggerSave", "CheckQuantity"}
                Assert.True(script.Contains("function " & name & "("), entry.Key & ": no function " & name)
            Next
            ' a server value lands right inside its quotes: the chunks' padding stays out of the string
            Assert.True(script.Contains("var BatchSelection = '" & entry.Value.Item2 & "';"), entry.Key & ": BatchSelection not written as '" & entry.Value.Item2 & "'")
            Assert.True(html.Contains("id=""trEntryRow""") OrElse html.Contains("id=""tblItemDetails"""), entry.Key & ": no item table")
            Assert.Equal(entry.Key & ": ", entry.Key & ": " & NodeCheck(script))
        Next
    End Sub

    ''' <summary>What node --check reports on the script: empty when it parses.</summary>
    Private Shared Function NodeCheck(ByVal script As String) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "page-script-" & Guid.NewGuid().ToString("N") & ".js")
        IO.File.WriteAllText(path, script)
        Try
            Dim info As New ProcessStartInfo("node", "--check """ & path & """") With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
            Using node As Process = Process.Start(info)
                Dim errors As String = node.StandardError.ReadToEnd()
                node.WaitForExit()
                Return If(node.ExitCode = 0, "", errors)
            End Using
        Finally
            IO.File.Delete(path)
        End Try
    End Function
End Class
