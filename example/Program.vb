' Uses the libraries as a caller does, one line per call. Needs the DbMinetraWS and MinetraConfig stand-ins
' running (README, "Example"); their addresses come from Example.exe.config.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.DbMinetraWS
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Public Module Program

    Public Sub Main()
        ' StringTokenizer: the default delimiter is a hidden string, so set one after the source.
        Dim tokenizer As New StringTokenizer()
        tokenizer.SetSource("Hotel;Ventas;2024")
        tokenizer.SetDelimiter(";")
        Dim tokens As New List(Of String)
        Dim token = tokenizer.NextToken()
        While token <> String.Empty
            tokens.Add(token)
            token = tokenizer.NextToken()
        End While
        Console.WriteLine("StringTokenizer(""Hotel;Ventas;2024"", "";""): " & String.Join(" | ", tokens))

        Dim books As New CLS_Book()
        Console.WriteLine("CLS_Book.GetBookType(IsExcelBook): " & books.GetBookType(New CLS_BookInfo With {.IsExcelBook = True}))
        Console.WriteLine("CLS_Book.GetBookType(IsVirtualBook): " & books.GetBookType(New CLS_BookInfo With {.IsVirtualBook = True}))
        Console.WriteLine("CLS_Book.GetFixedFields(""Maestra""): " & String.Join(", ", books.GetFixedFields("Maestra").Select(Function(f) f.FieldName)))

        ' The mail-settings client first: under Mono a SOAP proxy switches the process's configuration.
        Dim mail As New MinetraConfig.ServiceClient()
        Dim account = mail.GetEmail("NOTIFY", "LIC-1")
        Console.WriteLine("MinetraConfig.GetEmail(""NOTIFY""): " & account.Name & " <" & account.Email & "> via " & account.Server & ":" & account.Port)
        mail.Close()

        Dim registry As New Service() With {.AuthHeaderValue = New AuthHeader With {.UserName = "root", .Password = "pw"}}
        Console.WriteLine("DbMinetraWS.Url: " & registry.Url)
        Dim id = registry.SaveProject(New CLS_ProjectInfo With {.ProjectName = "Hotel", .LicenseSerial = "LIC-1"})
        Console.WriteLine("DbMinetraWS.SaveProject(""Hotel""): " & id)
        Console.WriteLine("DbMinetraWS.GetProject(" & id & "): " & registry.GetProject("LIC-1", id).ProjectName)
    End Sub

End Module
