Namespace CYBENIX
Partial Public Class UCZPositions
    ''' <summary>Styling asked for before the control was loaded (ReflictTemplateView off the UI thread); run by Load.</summary>
    Private RunAfterLoading As [Delegate]
    ''' <summary>Set once the grid is bound to DtPositions (doPort3's first call builds, later calls update).</summary>
    Private acp As Boolean
    ''' <summary>The bound grid's row count when last seen, to notice added rows.</summary>
    Private aco As Integer
End Class
End Namespace
