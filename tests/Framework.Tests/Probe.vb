Imports Xunit
Public Class Probe
    <Fact>
    Public Sub Env()
        Console.WriteLine("BASE " & AppDomain.CurrentDomain.BaseDirectory)
        Console.WriteLine("ENTRY " & If(Reflection.Assembly.GetEntryAssembly() Is Nothing, "null", Reflection.Assembly.GetEntryAssembly().Location))
        Console.WriteLine("APPDATA " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", "/tmp/xx")
        Console.WriteLine("APPDATA2 " & Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        Console.WriteLine("UAD " & My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData)
        Dim wb As New WebBrowser
        Dim f As New Form
        f.Controls.Add(wb)
        f.Show()
        wb.Navigate("http://synergy.example/faq/index.html")
        For i = 1 To 30
            Application.DoEvents() : Threading.Thread.Sleep(100)
        Next
        Console.WriteLine("WB " & If(wb.Url Is Nothing, "nullurl", wb.Url.ToString()) & " / " & wb.DocumentTitle & "/" & wb.DocumentText)
    End Sub
End Class
