Namespace Balances.Operator.BalanceActivityTypeCollection.Entities
    ''' <summary>
    ''' En rad i "Balance activity type collection": kopplar en aktivitet till en aktivitetstyp
    ''' </summary>
    Public Class BalanceActivityTypeCollectionItem

        ''' <summary>
        ''' Radens id
        ''' </summary>
        Public Property BalanceActivityTypeCollectionID As Integer

        ''' <summary>
        ''' Aktivitetens id
        ''' </summary>
        Public Property BalanceActivityID As Integer

        ''' <summary>
        ''' Aktivitetstypens id
        ''' </summary>
        Public Property BalanceActivityTypeID As Integer

    End Class
End Namespace
