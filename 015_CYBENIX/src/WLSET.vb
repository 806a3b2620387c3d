' Keeps display settings for 39 grid columns (hidden, light and empty flags, a width, and a column
' index) in a DataTable saved to SysSet.xml. GetSettings or SetDefaultSettings must run first,
' because the table starts with no rows. Each accessor first maps the caller's column number to a
' row position through GetColIndex. The flag setters write the file at once, but SetWidth changes
' only memory. Option Compare Text makes the "T" checks case-insensitive.
Option Compare Text

Namespace CYBENIX
Public Class WLSET

    ''' <summary>
    ''' Columns are added with no type, so they default to String: widths and indexes are held as
    ''' text like "60", and integer comparisons rely on VB's late-bound conversion.
    ''' </summary>
    Private WLDT As New DataTable("WLSettings")
    ''' <summary>
    ''' Loop counter used only by SetDefaultSettings.
    ''' </summary>
    Private i As Integer
    Public Sub New()


        With WLDT.Columns
            .Add("Hidden")
            .Add("Light")
            .Add("Empty")
            .Add("Width")
            .Add("ColIndex")
        End With


    End Sub

    ''' <summary>
    ''' Appends rows rather than replacing them, so the table must be empty first; GetSettings
    ''' clears it before calling here.
    ''' </summary>
    Public Sub SetDefaultSettings()
        i = 0
        Do
            WLDT.Rows.Add()
            WLDT.Rows(i)(0) = "F"
            WLDT.Rows(i)(1) = "F"
            WLDT.Rows(i)(2) = "F"
            WLDT.Rows(i)(3) = 0
            WLDT.Rows(i)(4) = i
            i = i + 1
        Loop While i <= 38
        ' Only rows 0 to 18 get a nonzero width; rows 19 to 38 keep width 0.
        WLDT.Rows(0)(3) = 60
        WLDT.Rows(1)(3) = 60
        WLDT.Rows(2)(3) = 15
        WLDT.Rows(3)(3) = 130
        WLDT.Rows(4)(3) = 50
        WLDT.Rows(5)(3) = 50
        WLDT.Rows(6)(3) = 50
        WLDT.Rows(7)(3) = 50
        WLDT.Rows(8)(3) = 50
        WLDT.Rows(9)(3) = 50
        WLDT.Rows(10)(3) = 50
        WLDT.Rows(11)(3) = 50
        WLDT.Rows(12)(3) = 50
        WLDT.Rows(13)(3) = 50
        WLDT.Rows(14)(3) = 50
        WLDT.Rows(15)(3) = 50
        WLDT.Rows(16)(3) = 50
        WLDT.Rows(17)(3) = 50
        WLDT.Rows(18)(3) = 50

        ' Writing the defaults means the next GetSettings finds a readable file.
        SaveSettings()

    End Sub

    Public Sub GetSettings()
        Try
            ' Clearing first makes a reload replace the rows instead of appending to them. If the
            ' read then fails, the table is refilled with the default settings.
            WLDT.Clear()
            WLDT.ReadXml("SysSet.xml")
        Catch ex As Exception
            ' Any exception lands here, such as a missing or malformed file; clearing again drops
            ' rows a partial read may have loaded.
            WLDT.Clear()
            SetDefaultSettings()
        End Try
    End Sub
    ''' <summary>
    ''' Write errors are swallowed, so a failed save leaves the changes only in memory.
    ''' </summary>
    Public Sub SaveSettings()
        Try
            WLDT.WriteXml("SysSet.xml")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Scans for the row whose ColIndex value equals index and returns its position. After
    ''' defaults, GetColIndex(5) is 5; if the file puts ColIndex 7 on row 2, GetColIndex(7) is 2. If
    ''' no row matches, the return value keeps its default 0, so callers act on row 0.
    ''' </summary>
    Public Function GetColIndex(index As Integer) As Integer
        Dim j As Integer
        For j = 0 To WLDT.Rows.Count - 1
            If WLDT.Rows(j)(4) = index Then
                GetColIndex = j
                Exit For
            End If
        Next

    End Function

    Public Sub SetHidden(ColIndex As Integer, H As Boolean)
        ColIndex = GetColIndex(ColIndex)
        If H = True Then
            WLDT.Rows(ColIndex)(0) = "T"
        Else
            WLDT.Rows(ColIndex)(0) = "F"

        End If
        SaveSettings()

    End Sub

    Public Function Gethidden(ColIndex As Integer) As Boolean
        ColIndex = GetColIndex(ColIndex)
        If WLDT.Rows(ColIndex)(0) = "T" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub SetEmpty(ColIndex As Integer, H As Boolean)
        ColIndex = GetColIndex(ColIndex)
        If H = True Then
            WLDT.Rows(ColIndex)(2) = "T"
        Else
            WLDT.Rows(ColIndex)(2) = "F"

        End If
        SaveSettings()

    End Sub

    Public Function GetEmpty(ColIndex As Integer) As Boolean
        ColIndex = GetColIndex(ColIndex)
        If WLDT.Rows(ColIndex)(2) = "T" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub SetLight(ColIndex As Integer, H As Boolean)
        ColIndex = GetColIndex(ColIndex)
        If H = True Then
            WLDT.Rows(ColIndex)(1) = "T"
        Else
            WLDT.Rows(ColIndex)(1) = "F"

        End If
        SaveSettings()
    End Sub

    Public Function GetLight(ColIndex As Integer) As Boolean
        ColIndex = GetColIndex(ColIndex)
        If WLDT.Rows(ColIndex)(1) = "T" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' No save here: a new width reaches the file only when a later flag setter or
    ''' SetDefaultSettings saves.
    ''' </summary>
    Public Sub SetWidth(Colindex As Integer, ColWidth As Integer)
        Colindex = GetColIndex(Colindex)
        WLDT.Rows(Colindex)(3) = ColWidth


    End Sub
    Public Function GetWidth(ColIndex As Integer) As Integer
        ColIndex = GetColIndex(ColIndex)
        ' The stored text is converted back to Integer on return.
        GetWidth = WLDT.Rows(ColIndex)(3)
    End Function

End Class
End Namespace
