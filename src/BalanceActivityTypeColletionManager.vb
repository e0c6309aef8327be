' Holds a fixed, in-code table of balance activity type collection items and answers lookups on
' it. The constructor creates the list and fills it through
' SetBalanceActivityTypeCollectionToList. After that, the two read-only properties search the same
' list, one by activity ID and one by collection ID. HasError is the flag callers check after
' construction, and list positions follow the order in which items are added.
Imports TelerikWinFormsApp2.Balances.Operator.BalanceActivityTypeCollection.Entities

Public Class BalanceActivityTypeColletionManager
#Region "Vars"

    ''' <summary>
    ''' Loggar objekt
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)

#End Region

    ''' <summary>
    ''' The list is created before the loader runs, so the loader's Clear call and later lookups
    ''' never meet Nothing.
    ''' </summary>
    Public Sub New()
        BalanceActivityTypeCollectionList = New List(Of BalanceActivityTypeCollectionItem)
        HasError = False

        ' --- Ladda en hard kodad lista för "Balance activity type collection" ---
        Try
            ' If this call throws, the failure is logged, a Swedish message box is shown and
            ' HasError becomes True. Exceptions raised while building items are caught and logged
            ' inside the loader, so they leave HasError False.
            SetBalanceActivityTypeCollectionToList()

        Catch ex As Exception
            Log.ErrorFormat(ex.StackTrace)
            Log.Error("BalanceActivityTypeColletionManager() - Load balance activity type collection Failed")
            MsgBox("Fel vid laddning av aktivitetstypsamling. Vid upprepning felanmäl felet till SPOC:en", vbOKOnly, "Felmeddelande")
            HasError = True
        End Try

    End Sub

    ''' <summary>
    ''' En lista där värdena för "Balance activity type collection" finns
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BalanceActivityTypeCollectionList As List(Of BalanceActivityTypeCollectionItem)


    ''' <summary>
    ''' Anger om det uppstod något fel
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property HasError As Boolean

    ''' <summary>
    ''' Returns every item whose BalanceActivityID matches, as a List typed Object. With the loaded
    ''' data, 1 gives two items (collection IDs 1 and 2), 3 gives one item and 2 gives an empty
    ''' list.
    ''' </summary>
    Public ReadOnly Property BalanceActivityTypeCollection(balanceActivityID As Integer) As Object
        Get
            Return GetBalanceActivityTypeCollection(balanceActivityID)
        End Get
    End Property

    ''' <summary>
    ''' This is the default property, so manager(3) returns 2, the zero-based position of the item
    ''' with collection ID 3. An unknown ID returns -1.
    ''' </summary>
    Default Public ReadOnly Property BalanceActivityTypeCollectionListIndex(balanceActivityTypeCollectionID As Integer) As Integer
        Get
            Return GetBalanceActivityTypeCollectionListIndex(balanceActivityTypeCollectionID)
        End Get
    End Property

    ''' <summary>
    ''' S:en läggs in i listan med "Balance activity type collection" värden
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetBalanceActivityTypeCollectionToList()
        ' Clearing first means a repeated load replaces the items instead of appending copies.
        BalanceActivityTypeCollectionList.Clear()
        Try
            ' The order of insertion fixes the positions the indexer reports, so reordering these
            ' blocks changes its results.
            Dim typeCollection1 As New BalanceActivityTypeCollectionItem
            With typeCollection1
                .BalanceActivityTypeCollectionID = 1
                .BalanceActivityID = 1
                .BalanceActivityTypeID = 1
            End With
            BalanceActivityTypeCollectionList.Add(typeCollection1)
            Dim typeCollection2 As New BalanceActivityTypeCollectionItem
            With typeCollection2
                .BalanceActivityTypeCollectionID = 2
                .BalanceActivityID = 1
                .BalanceActivityTypeID = 1
            End With
            BalanceActivityTypeCollectionList.Add(typeCollection2)
            Dim typeCollection3 As New BalanceActivityTypeCollectionItem
            With typeCollection3
                .BalanceActivityTypeCollectionID = 3
                .BalanceActivityID = 3
                .BalanceActivityTypeID = 1
            End With
            BalanceActivityTypeCollectionList.Add(typeCollection3)
        Catch ex As Exception
            Log.ErrorFormat(ex.StackTrace)
            Log.Error("BalanceActivityTypeColletionManager() - Failed when set balance activity type collection to list")
        End Try
    End Sub

    Private Function GetBalanceActivityTypeCollection(balanceActivityID As Integer) As Object
        ' x stays Nothing if the search throws, for example when the public list property was set
        ' to Nothing, because the exception is dropped.
        Dim x As Object = Nothing
        Try
            x = BalanceActivityTypeCollectionList.FindAll(Function(item As BalanceActivityTypeCollectionItem) item.BalanceActivityID = balanceActivityID)
        Catch ex As Exception
        End Try
        Return x
    End Function

    Private Function GetBalanceActivityTypeCollectionListIndex(balanceActivityTypeCollectionID As Integer) As Integer
        ' -1 is returned both when nothing matches, which is FindIndex's own result, and when the
        ' search throws.
        Dim x As Integer = -1
        Try
            x = BalanceActivityTypeCollectionList.FindIndex(Function(item As BalanceActivityTypeCollectionItem) item.BalanceActivityTypeCollectionID = balanceActivityTypeCollectionID)
        Catch ex As Exception
            Log.ErrorFormat(ex.StackTrace)
            Log.Error("BalanceActivityTypeColletionManager() - Failed when get balance activity type collection index")
        End Try
        Return x
    End Function

End Class
