Namespace Balances.Operator.ConfigBalanceActivity.Entities
    ''' <summary>
    ''' En "Balance activity" i ConfigBalanceActivityManager
    ''' </summary>
    Public Class ConfigBalanceActivityItem

        ''' <summary>
        ''' Aktivitetens id
        ''' </summary>
        Public Property BalanceActivityID As Integer

        ''' <summary>
        ''' Aktivitetens namn
        ''' </summary>
        Public Property BalanceActivityName As String

        ''' <summary>
        ''' Aktivitetens beskrivning
        ''' </summary>
        Public Property BalanceActivityDescription As String

        ''' <summary>
        ''' Processtyp, t.ex. "S" eller "A"
        ''' </summary>
        Public Property ProcessType As Char

        ''' <summary>
        ''' Standardtid för aktiviteten
        ''' </summary>
        Public Property StandardTime As Single

    End Class
End Namespace
