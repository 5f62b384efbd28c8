''' <summary>
''' Calls both SOAP proxies against the StandIn the base class starts, and checks sessions, index
''' lookups and account creation against the data files beside the tests. The registry sign-up
''' values are cleared first and restored on dispose.
''' </summary>
Public Class ServiceTests
    Inherits SignUpTestBase

    Public Sub New()
        ' True starts StandIn at the data proxy's host and port; it answers any path there and
        ' picks the data operations only for /basic.asmx.
        MyBase.New(True)
    End Sub

    <Fact>
    Public Sub DataServiceAnswersFromItsData()
        Dim data As New com.weltarex.webservice.WELTAREX_Data_Service
        Dim deliver As New weltarex_private.IndexDeliver
        ' The Begin/End pair covers the proxy's asynchronous path; "1" needs an account named
        ' "Demo Program" in accounts.txt.
        Assert.Equal("1", data.EndDEMO2Check(data.BeginDEMO2Check(Nothing, Nothing)))
        Assert.Equal("0", data.startsession("Demo Program", "wrong"))
        Dim id As String = data.startsession("Demo Program", "DEMO_PASSWORD")
        ' Rows come back in the order the codes were asked, each the newest row of its key by dt.
        Dim current = data.GetCurrentValues("HPIX,CPIU", id)
        Assert.Equal({"HPIX", "CPIU"}, current.Select(Function(r) r.key))
        Assert.Equal("Consumer Price Index - All Urban", current(1).name)
        Assert.Equal(313.6, current(1).val)
        Assert.Equal(New Date(2026, 10, 1), current(1).dt)
        Assert.Equal(New Date(2026, 11, 13), current(1).reldt)
        ' Both range ends are inclusive and rows are sorted oldest first, so the two values come
        ' in date order.
        Dim range = data.EndGetForDateRange(data.BeginGetForDateRange("CPIU", "2026-08-15", "2026-10-01", id, Nothing, Nothing))
        Assert.Equal({313.1, 313.6}, range.Select(Function(r) r.val))
        ' GetDIUS25 gives one newest row per distinct key, so 7 matches the seven keys checked in
        ' the IndexDeliver test.
        Assert.Equal(7, data.GetDIUS25(id).Length)
        ' AddUser answers "username,password" and keeps the index list as the account's fourth
        ' field, which GetMyBatch splits on commas.
        Dim account() As String = deliver.AddUser("Acme", "Jo", "1 Main St", "Albany", "NY", "12207", "555", "None Entered", "jo@example.com", "None Entered", "RSIX,ECIW", "1 Time", "Week", " ").Split(","c)
        Assert.Equal({"RSIX", "ECIW"}, data.GetMyBatch(account(0), account(1), id).Select(Function(r) r.key))
        Assert.Empty(data.GetMyBatch(account(0), "wrong", id))
        ' endsession gives 1 only while the id is live; after it, every call that checks the
        ' authcode returns an empty result.
        Assert.Equal(1, data.endsession(id))
        Assert.Equal(0, data.endsession(id))
        Assert.Empty(data.GetDIUS25(id))
        Assert.Empty(data.GetCurrentValues("CPIU", id))
    End Sub

    <Fact>
    Public Sub IndexDeliverAnswersFromItsData()
        Dim deliver As New weltarex_private.IndexDeliver
        ' Keys keep the order of first appearance in indexes.txt, and each name comes from its
        ' key's first row, so names(i) pairs with keys(i).
        Dim keys() As String = deliver.getindexlist().Split("|"c)
        Dim names() As String = deliver.EndGetindexnames(deliver.Begingetindexnames(Nothing, Nothing)).Split("|"c)
        Assert.Equal({"CPIU", "PPIF", "ECIW", "HPIX", "IMPX", "EXPX", "RSIX"}, keys)
        Assert.Equal(keys.Length, names.Length)
        Assert.Equal("House Price Index", names(3))
        Dim account() As String = deliver.AddUser("Acme", "Jo", "1 Main St", "Albany", "NY", "12207", "555", "None Entered", "jo@example.com", "None Entered", "CPIU", "1 Time", "Week", " ").Split(","c)
        Assert.Equal(2, account.Length)
        Assert.NotEqual("0", New com.weltarex.webservice.WELTAREX_Data_Service().startsession(account(0), account(1)))
        ' The same e-mail again, compared without case, gets a message with no comma instead of
        ' credentials.
        Assert.DoesNotContain(",", deliver.AddUser("Acme", "Jo", "1 Main St", "Albany", "NY", "12207", "555", "None Entered", "jo@example.com", "None Entered", "CPIU", "1 Time", "Week", " "))
        Assert.NotEqual(deliver.startsession(), deliver.startsession())
    End Sub

End Class
