''' <summary>
''' Checks that both constructors load the same three activities in id order, and that the indexer
''' returns each activity's zero-based position.
''' </summary>
Public Class ConfigBalanceActivityManagerTests

    <Fact>
    Public Sub BothConstructorsLoadTheThreeActivitiesInOrder()
        ' The ("S", True) arguments do not filter the list, since the activity with process type
        ' "A" still appears.
        For Each manager In {New ConfigBalanceActivityManager(), New ConfigBalanceActivityManager("S", True)}
            Assert.False(manager.HasError)
            Dim rows = manager.BalanceActivityList.Select(Function(a) $"{a.BalanceActivityID}|{a.BalanceActivityName}|{a.BalanceActivityDescription}|{a.ProcessType}")
            Assert.Equal({"1|End job EOL|Stamping|S", "2|Start Job FOL|Stamping|S", "3|Start Robot|Assy|A"}, rows)
            ' The F suffix makes the expected values Single, which matches StandardTime.
            Assert.Equal({2.1F, 5.6F, 9.4F}, manager.BalanceActivityList.Select(Function(a) a.StandardTime))
        Next
    End Sub

    <Fact>
    Public Sub IndexerFindsThePositionByActivityId()
        Dim manager As New ConfigBalanceActivityManager()
        Assert.Equal(0, manager(1))
        Assert.Equal(2, manager(3))
        Assert.Equal(-1, manager(9))
    End Sub

End Class
