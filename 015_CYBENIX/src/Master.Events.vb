Namespace CYBENIX
Partial Module Master
    ''' <summary>The Zenratra Hub edition flag the main window and login read (SplashScreen1 keeps its own for the splash image).</summary>
    Public IsZenratraHub As Boolean = False

    ' Events can only be raised from inside the module that declares them, so other code raises
    ' these through the calls below.
    Public Sub CallFilterToClearEvent(ByVal mode As Integer)
        RaiseEvent FilterToClear(mode)
    End Sub

    Public Sub CallReflictTemplateToMO()
        RaiseEvent ReflictTemplateToMO()
    End Sub

    Public Sub CallTriggersOrdrsData(ByVal TList As System.ComponentModel.BindingList(Of ZalriVio.Triggers))
        RaiseEvent TriggersOrdrsData(TList)
    End Sub

    Public Sub CallTriggersAlrtsData(ByVal TList As System.ComponentModel.BindingList(Of ZalriVio.Triggers))
        RaiseEvent TriggersAlrtsData(TList)
    End Sub

    ''' <summary>
    ''' Declares a message: it goes to the main window's message grid (frmNewMaster3.CatchMsg: once per
    ''' category and text, newest on top) and is raised as MsgDeclare with the colour's name.
    ''' </summary>
    Public Sub DeclareMsg(ByVal Tme As String, ByVal Cat As String, ByVal Body As String, ByVal Colr As Color)
        Try
            If frm IsNot Nothing Then frm.CatchMsg(Tme, Cat, Body, Colr.Name)
        Catch ex As Exception
            Logger("DeclareMsg", Now, ex.ToString)
        End Try
        RaiseEvent MsgDeclare(Tme, Cat, Body, Colr.Name)
    End Sub
End Module
End Namespace
