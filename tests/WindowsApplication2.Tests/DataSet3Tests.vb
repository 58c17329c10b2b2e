''' <summary>
''' Checks the typed data set DataSet3 and its UserTable1 table in two ways: row handling within one
''' table, and what survives cloning, serialization and removal of the table. Each test builds its
''' own set, so the tests share no state.
''' </summary>
Public Class DataSet3Tests

    <Fact>
    Public Sub KeepsUserRows()
        Dim table As DataSet3.UserTable1DataTable = New DataSet3().UserTable1
        Dim seen As New List(Of String)
        ' The handlers only append text to a shared list, so the later checks test that each event
        ' fired without depending on the order.
        AddHandler table.UserTable1RowChanging, Sub(sender, e) seen.Add("Changing " & e.Action.ToString())
        AddHandler table.UserTable1RowChanged, Sub(sender, e) seen.Add("Changed " & e.Action.ToString())
        AddHandler table.UserTable1RowDeleting, Sub(sender, e) seen.Add("Deleting " & e.Row.Username)
        AddHandler table.UserTable1RowDeleted, Sub(sender, e) seen.Add("Deleted " & e.Action.ToString())

        table.AddUserTable1Row("ann", "secret")
        Dim row As DataSet3.UserTable1Row = table.NewUserTable1Row()
        row.Username = "bob"
        ' Bob is added with a null password, so the typed getter's null path can be reached below.
        row.SetPasswordNull()
        table.AddUserTable1Row(row)

        Assert.Equal(2, table.Count)
        Assert.Equal("secret", table(0).Password)
        Dim names As New List(Of String)
        For Each user As DataSet3.UserTable1Row In table
            names.Add(user.Username)
        Next
        Assert.Equal({"ann", "bob"}, names)

        Assert.True(table(1).IsPasswordNull())
        ' Reading a null column through the typed property throws rather than returning Nothing,
        ' so IsPasswordNull is the check to make first.
        Assert.Throws(Of StrongTypingException)(Function() table(1).Password)
        table(1).Password = "pw"
        Assert.False(table(1).IsPasswordNull())

        table.RemoveUserTable1Row(table(0))
        Assert.Equal(1, table.Count)
        Assert.Equal("bob", table(0).Username)
        ' Setting bob's password raises the Change pair, and removing ann raises Deleting while
        ' her Username can still be read.
        For Each typedEvent As String In {"Changing Add", "Changed Add", "Changing Change", "Changed Change", "Deleting ann", "Deleted Delete"}
            Assert.Contains(typedEvent, seen)
        Next
    End Sub

    <Fact>
    Public Sub CopiesAndSendsUserRows()
        Dim ds As New DataSet3
        ds.UserTable1.AddUserTable1Row("ann", "secret")

        ' Clone copies the schema but no rows, so the copy starts empty and still accepts rows
        ' through its typed table.
        Dim copy As DataSet3 = CType(ds.Clone(), DataSet3)
        Assert.Same(copy.Tables("UserTable1"), copy.UserTable1)
        Assert.Equal(0, copy.UserTable1.Count)
        Assert.Equal("bob", copy.UserTable1.AddUserTable1Row("bob", "pw").Username)

        Dim formatter As New BinaryFormatter
        Dim stream As New IO.MemoryStream
        formatter.Serialize(stream, ds)
        stream.Position = 0
        Dim binary As DataSet3 = CType(formatter.Deserialize(stream), DataSet3)
        Assert.Equal("secret", binary.UserTable1(0).Password)

        Dim serializer As New XmlSerializer(GetType(DataSet3))
        Dim writer As New IO.StringWriter
        serializer.Serialize(writer, ds)
        Dim xml As DataSet3 = CType(serializer.Deserialize(New IO.StringReader(writer.ToString())), DataSet3)
        Assert.Equal("secret", xml.UserTable1(0).Password)

        ' Once the table is removed from the collection, the typed property returns Nothing.
        ds.Tables.Remove(ds.UserTable1)
        Assert.Null(ds.UserTable1)
    End Sub

End Class
