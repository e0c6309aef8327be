''' <summary>
''' Checks that the manager loads three rows without error, that rows can be fetched by activity id,
''' and that its indexer finds a row's position by collection id.
''' </summary>
Public Class BalanceActivityTypeColletionManagerTests

    ''' <summary>
    ''' Each row is flattened to "collection|activity|type" so that whole lists can be compared as
    ''' string arrays, including their order.
    ''' </summary>
    Private Shared Function Describe(rows As IEnumerable(Of BalanceActivityTypeCollectionItem)) As String()
        Return rows.Select(Function(r) $"{r.BalanceActivityTypeCollectionID}|{r.BalanceActivityID}|{r.BalanceActivityTypeID}").ToArray()
    End Function

    <Fact>
    Public Sub LoadsTheThreeRows()
        Dim manager As New BalanceActivityTypeColletionManager()
        Assert.False(manager.HasError)
        Assert.Equal({"1|1|1", "2|1|1", "3|3|1"}, Describe(manager.BalanceActivityTypeCollectionList))
    End Sub

    <Fact>
    Public Sub CollectionGivesTheRowsOfAnActivity()
        Dim manager As New BalanceActivityTypeColletionManager()
        Assert.Equal({"1|1|1", "2|1|1"}, Describe(CType(manager.BalanceActivityTypeCollection(1), List(Of BalanceActivityTypeCollectionItem))))
        Assert.Equal({"3|3|1"}, Describe(CType(manager.BalanceActivityTypeCollection(3), List(Of BalanceActivityTypeCollectionItem))))
        ' Activity 2 has no rows, yet the lookup returns an empty list rather than Nothing.
        Dim none = CType(manager.BalanceActivityTypeCollection(2), List(Of BalanceActivityTypeCollectionItem))
        Assert.NotNull(none)
        Assert.Empty(none)
    End Sub

    <Fact>
    Public Sub IndexerFindsThePositionByCollectionId()
        Dim manager As New BalanceActivityTypeColletionManager()
        ' Collection id 2 is the second row loaded, so its position is 1.
        Assert.Equal(1, manager(2))
        Assert.Equal(-1, manager(9))
    End Sub

End Class
