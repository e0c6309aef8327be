' Keeps a fixed, in-code list of balance activities and lets callers find an activity's list
' position by its ID. Each activity has an ID, a name, a description, a one-character process type
' and a standard time. Both constructors do the same work: they create the list, fill it through
' SetBalanceActivityToList and set HasError if that call throws. The default property then
' searches the filled list, so positions follow insertion order.
Namespace Balances.Operator.ConfigBalanceActivity.Entities
    Public Class ConfigBalanceActivityManager


#Region "Vars"
        ''' <summary>
        ''' Loggar objekt
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(System.Reflection.MethodBase.GetCurrentMethod().DeclaringType)
#End Region

        ''' <summary>
        ''' The list is created before the loader runs, so its Clear call and the index lookup do
        ''' not meet Nothing. Load failures that escape the loader are logged, shown in a Swedish
        ''' message box and recorded in HasError instead of being thrown to the caller.
        ''' </summary>
        Public Sub New(Optional useEmptyRow As Boolean = False)
            BalanceActivityList = New List(Of ConfigBalanceActivityItem)
            HasError = False

            ' --- Ladda en hard kodad lista för "Balance activity" ---
            Try
                SetBalanceActivityToList()

            Catch ex As Exception
                Log.ErrorFormat(ex.StackTrace)
                Log.Error("ConfigBalanceActivityManager() - Load balance activity Failed")
                MsgBox("Fel vid laddning av aktiviteter. Vid upprepning felanmäl felet till SPOC:en", vbOKOnly, "Felmeddelande")
                HasError = True
            End Try

        End Sub


        ''' <summary>
        ''' En lista där värdena för "Balance activity" finns
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property BalanceActivityList As List(Of ConfigBalanceActivityItem)

        ''' <summary>
        ''' Fills the list exactly as the other constructor does and reports failures the same way.
        ''' </summary>
        Public Sub New(processType As String, Optional useEmptyRow As Boolean = False)
            BalanceActivityList = New List(Of ConfigBalanceActivityItem)
            HasError = False

            ' --- Ladda en hard kodad lista för "Balance activity" ---
            Try
                SetBalanceActivityToList()

            Catch ex As Exception
                Log.ErrorFormat(ex.StackTrace)
                Log.Error("ConfigBalanceActivityManager() - Load balance activity Failed")
                MsgBox("Fel vid laddning av aktiviteter. Vid upprepning felanmäl felet till SPOC:en", vbOKOnly, "Felmeddelande")
                HasError = True
            End Try

        End Sub


        ''' <summary>
        ''' Anger om det uppstod något fel
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property HasError As Boolean

        ''' <summary>
        ''' This is the default property, so manager(2) returns 1, the zero-based position of Start
        ''' Job FOL, and manager(3) returns 2. An ID with no matching item gives -1.
        ''' </summary>
        Default Public ReadOnly Property BalanceActivityTypeListIndex(balanceActivityID As Integer) As Integer
            Get
                Return GetBalanceActivityListIndex(balanceActivityID)
            End Get
        End Property

        ''' <summary>
        ''' S:en läggs in i listan med "Balance activity" värden
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetBalanceActivityToList()
            ' Clearing first lets a repeated load replace the three items instead of appending
            ' copies.
            BalanceActivityList.Clear()
            Try

                ' The c and F suffixes make ProcessType a Char literal and StandardTime a Single
                ' literal. The first two items share the description Stamping and process type S.
                Dim endJobEol As New ConfigBalanceActivityItem
                With endJobEol
                    .BalanceActivityID = 1
                    .BalanceActivityName = "End job EOL"
                    .BalanceActivityDescription = "Stamping"
                    .ProcessType = "S"c
                    .StandardTime = 2.1F
                End With
                BalanceActivityList.Add(endJobEol)

                Dim startJobFol As New ConfigBalanceActivityItem
                With startJobFol
                    .BalanceActivityID = 2
                    .BalanceActivityName = "Start Job FOL"
                    .BalanceActivityDescription = "Stamping"
                    .ProcessType = "S"c
                    .StandardTime = 5.6F
                End With
                BalanceActivityList.Add(startJobFol)
                ' Only this item has process type A. With ID 3, it sits at position 2.
                Dim startRobot As New ConfigBalanceActivityItem
                With startRobot
                    .BalanceActivityID = 3
                    .BalanceActivityName = "Start Robot"
                    .BalanceActivityDescription = "Assy"
                    .ProcessType = "A"c
                    .StandardTime = 9.4F
                End With
                BalanceActivityList.Add(startRobot)
            Catch ex As Exception
                Log.ErrorFormat(ex.StackTrace)
                Log.Error("ConfigActivityManager() - Failed when set balance activity to list")
            End Try
        End Sub

        Private Function GetBalanceActivityListIndex(balanceActivityID As Integer) As Integer
            ' -1 covers both no match, which FindIndex itself returns, and a search that throws,
            ' for example when the public list property was set to Nothing.
            Dim x As Integer = -1
            Try
                x = BalanceActivityList.FindIndex(Function(item As ConfigBalanceActivityItem) item.BalanceActivityID = balanceActivityID)
            Catch ex As Exception
                Log.ErrorFormat(ex.StackTrace)
                Log.Error("ConfigActivityManager() - Failed when get balance activity index")
            End Try
            Return x
        End Function

    End Class
End Namespace
