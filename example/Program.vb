''' <summary>
''' Looks up each command-line activity id, prints that activity's fields, and then prints the
''' type-collection rows held for the same id.
''' </summary>
Module Program

    ''' <summary>
    ''' Prints, for each activity id given, the activity and its type-collection rows.
    ''' </summary>
    Sub Main(args As String())
        Dim activities As New ConfigBalanceActivityManager()
        Dim typeCollections As New BalanceActivityTypeColletionManager()
        For Each arg In args
            Dim id = CInt(arg)
            ' The indexer gives the zero-based position in BalanceActivityList rather than the
            ' item itself, and gives -1 for an unknown id.
            Dim index = activities(id)
            If index = -1 Then
                Console.WriteLine($"Activity {id}: none")
                Continue For
            End If
            Dim a = activities.BalanceActivityList(index)
            Console.WriteLine($"Activity {id} at position {index}: {a.BalanceActivityName}, {a.BalanceActivityDescription}, process type {a.ProcessType}, standard time {a.StandardTime}")
            ' This lookup is keyed by activity id. An activity without rows gives an empty list,
            ' so nothing is printed for it.
            For Each row As BalanceActivityTypeCollectionItem In CType(typeCollections.BalanceActivityTypeCollection(id), List(Of BalanceActivityTypeCollectionItem))
                Console.WriteLine($"  type collection {row.BalanceActivityTypeCollectionID}: activity type {row.BalanceActivityTypeID}")
            Next
        Next
    End Sub

End Module
