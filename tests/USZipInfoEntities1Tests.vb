' Runs against the database of src/USZipInfo.sql; each test uses its own IDs and removes its rows.
Public Class USZipInfoEntities1Tests

    ''' <summary>
    ''' Read once, from the same configuration entry name, so the three opening tests reach one
    ''' database by three routes.
    ''' </summary>
    Private Shared ReadOnly ConnectionString As String = ConfigurationManager.ConnectionStrings("USZipInfoEntities1").ConnectionString

    ''' <summary>
    ''' Fields come in CreateUSZipCode argument order, so (-1, "T1", "STANDARD", "Alton", "QQ")
    ''' gives "-1 T1 STANDARD Alton QQ".
    ''' </summary>
    Private Shared Function Describe(z As USZipCode) As String
        Return $"{z.ID} {z.ZipCode} {z.ZipCodeType} {z.City} {z.State}"
    End Function

    Private Shared Sub AddZipCodes(ParamArray zipCodes As USZipCode())
        Using db As New USZipInfoEntities1()
            For Each zipCodeEntity In zipCodes
                db.AddToUSZipCodes(zipCodeEntity)
            Next
            ' One SaveChanges writes every entity, and its count must equal the number passed; a
            ' mismatch fails the test, and the caller's Finally still removes the rows.
            Assert.Equal(zipCodes.Length, db.SaveChanges())
        End Using
    End Sub

    Private Shared Sub RemoveZipCodes(ParamArray ids As Integer())
        Using db As New USZipInfoEntities1()
            ' ToList loads the rows before any DeleteObject, and IDs with no row are skipped, so
            ' cleanup after a partly failed add still works.
            For Each zipCodeEntity In db.USZipCodes.Where(Function(z) ids.Contains(z.ID)).ToList()
                db.DeleteObject(zipCodeEntity)
            Next
            db.SaveChanges()
        End Using
    End Sub

    Private Shared Sub AssertOpens(db As USZipInfoEntities1)
        ' The context passed in is disposed here, so each caller hands over a fresh one.
        Using db
            db.Connection.Open()
            Assert.Equal(ConnectionState.Open, db.Connection.State)
            ' No test inserts ID -99, so an empty result shows a query really ran over the open
            ' connection.
            Assert.Empty(db.USZipCodes.Where(Function(z) z.ID = -99).ToList())
        End Using
    End Sub

    <Fact>
    Public Sub OpensByTheConfiguredName()
        AssertOpens(New USZipInfoEntities1())
    End Sub

    <Fact>
    Public Sub OpensByAConnectionString()
        AssertOpens(New USZipInfoEntities1(ConnectionString))
    End Sub

    <Fact>
    Public Sub OpensOverAnEntityConnection()
        AssertOpens(New USZipInfoEntities1(New EntityConnection(ConnectionString)))
    End Sub

    <Fact>
    Public Sub AddsZipCodes()
        Try
            ' Negative IDs keep test rows apart from real ZIP data; Finally removes them even when
            ' an assertion fails.
            AddZipCodes(USZipCode.CreateUSZipCode(-1, "T1", "STANDARD", "Alton", "QQ"), USZipCode.CreateUSZipCode(-2, "T2", "PO BOX", "Barton", "QQ"))
            Using db As New USZipInfoEntities1()
                ' Descending ID puts -1 before -2; AsEnumerable makes Describe run in memory
                ' rather than in the store query.
                Assert.Equal({"-1 T1 STANDARD Alton QQ", "-2 T2 PO BOX Barton QQ"},
                             db.USZipCodes.Where(Function(z) z.ID > -3 AndAlso z.ID < 0).OrderByDescending(Function(z) z.ID).AsEnumerable().Select(AddressOf Describe))
            End Using
        Finally
            RemoveZipCodes(-1, -2)
        End Try
    End Sub

    <Fact>
    Public Sub LooksUpByZipCodeAndByState()
        Try
            AddZipCodes(USZipCode.CreateUSZipCode(-11, "T11", "STANDARD", "Alton", "QR"), USZipCode.CreateUSZipCode(-12, "T12", "UNIQUE", "Barton", "QR"),
                        USZipCode.CreateUSZipCode(-13, "T13", "STANDARD", "Carlow", "QS"))
            Using db As New USZipInfoEntities1()
                ' Single throws unless exactly one row has ZIP code T12.
                Assert.Equal("Barton", db.USZipCodes.Single(Function(z) z.ZipCode = "T12").City)
                ' Only -11 and -12 are in QR, since -13 is in QS; ascending order gives -12 then
                ' -11.
                Assert.Equal({-12, -11}, db.USZipCodes.Where(Function(z) z.State = "QR").Select(Function(z) z.ID).OrderBy(Function(id) id))
            End Using
        Finally
            RemoveZipCodes(-11, -12, -13)
        End Try
    End Sub

    <Fact>
    Public Sub SavesChangedFields()
        Try
            AddZipCodes(USZipCode.CreateUSZipCode(-21, "T21", "STANDARD", "Alton", "QT"))
            Using db As New USZipInfoEntities1()
                Dim zipCodeEntity = db.USZipCodes.Single(Function(z) z.ID = -21)
                zipCodeEntity.City = "Dover"
                zipCodeEntity.ZipCodeType = "MILITARY"
                ' One modified entity makes SaveChanges report 1, and the second context reads the
                ' row back from the database rather than from this context.
                Assert.Equal(1, db.SaveChanges())
            End Using
            Using db As New USZipInfoEntities1()
                Assert.Equal("-21 T21 MILITARY Dover QT", Describe(db.USZipCodes.Single(Function(z) z.ID = -21)))
            End Using
        Finally
            RemoveZipCodes(-21)
        End Try
    End Sub

    <Fact>
    Public Sub RefusesNothingForARequiredField()
        Dim zipCodeEntity = USZipCode.CreateUSZipCode(-31, "T31", "STANDARD", "Alton", "QT")
        ' The setter throws on Nothing and leaves the old City, with no database involved.
        Assert.Throws(Of ConstraintException)(Sub() zipCodeEntity.City = Nothing)
        Assert.Equal("Alton", zipCodeEntity.City)
    End Sub

    <Fact>
    Public Sub RoundTripsThroughDataContractSerializer()
        Dim serializer As New DataContractSerializer(GetType(USZipCode))
        Using stream As New MemoryStream()
            serializer.WriteObject(stream, USZipCode.CreateUSZipCode(-41, "T41", "PO BOX", "Alton", "QU"))
            ' Rewinding is needed because WriteObject leaves the position at the end of the
            ' stream.
            stream.Position = 0
            Assert.Equal("-41 T41 PO BOX Alton QU", Describe(DirectCast(serializer.ReadObject(stream), USZipCode)))
        End Using
    End Sub

End Class
