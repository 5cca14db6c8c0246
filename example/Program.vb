' Example: looks a ZIP code up, or adds one, in the database named by App.config.
Module Program

    Sub Main(args As String())
        ' Exactly one argument means a lookup and exactly five mean an insert; any other count
        ' prints the usage line and returns before a context is opened.
        If args.Length <> 1 AndAlso args.Length <> 5 Then
            Console.WriteLine("Usage: Example.exe ZIPCODE | Example.exe ID ZIPCODE TYPE CITY STATE")
            Return
        End If
        Using db As New USZipInfoEntities1()
            If args.Length = 5 Then
                ' CInt throws on a non-numeric first argument before anything is added; the other
                ' four go in as ZipCode, ZipCodeType, City and State.
                Dim zipCodeEntity = USZipCode.CreateUSZipCode(CInt(args(0)), args(1), args(2), args(3), args(4))
                db.AddToUSZipCodes(zipCodeEntity)
                db.SaveChanges()
                Console.Write("Added: ")
                Show(zipCodeEntity)
                Return
            End If
            Dim zipCode = args(0)
            ' ToList runs the query while the context is still open; no match prints the message,
            ' and several matches are each shown.
            Dim found = db.USZipCodes.Where(Function(z) z.ZipCode = zipCode).ToList()
            If found.Count = 0 Then Console.WriteLine("No record is stored for ZIP code " & zipCode)
            For Each zipCodeEntity In found
                Show(zipCodeEntity)
            Next
        End Using
    End Sub

    Private Sub Show(z As USZipCode)
        ' A row built as (-1, "T1", "STANDARD", "Alton", "QQ") prints "T1 Alton, QQ (STANDARD)".
        Console.WriteLine("{0} {1}, {2} ({3})", z.ZipCode, z.City, z.State, z.ZipCodeType)
    End Sub

End Module
