' Keeps hidden, light and empty flags and a width for 19 grid columns in a DataTable saved to
' SysSetMkt.xml. Unlike WLSET, it has no column-index column, so accessors use the caller's number
' directly as the row position. GetSettings and SaveSettings let file errors reach the caller, so
' setters that save can throw. GetSettings or SetDefaultSettings must run first to create rows.
Option Compare Text

Namespace CYBENIX
Public Class WLSETMKT

    Private WLDT As New DataTable("WLSettings")
    Private i As Integer
    Public Sub New()


        With WLDT.Columns
            .Add("Hidden")
            .Add("Light")
            .Add("Empty")
            .Add("Width")
        End With


    End Sub

    ''' <summary>
    ''' Appends 19 rows (i from 0 through 18), each then given a width. Calling it twice leaves 38
    ''' rows, with rows 19 onward keeping width 0.
    ''' </summary>
    Public Sub SetDefaultSettings()
        i = 0
        Do
            WLDT.Rows.Add()
            WLDT.Rows(i)(0) = "F"
            WLDT.Rows(i)(1) = "F"
            WLDT.Rows(i)(2) = "F"
            WLDT.Rows(i)(3) = 0
            i = i + 1
        Loop While i <= 18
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

        SaveSettings()

    End Sub

    ''' <summary>
    ''' Nothing clears the table first, so rows read from the file are added after any rows already
    ''' present. A missing file raises an exception to the caller.
    ''' </summary>
    Public Sub GetSettings()
        WLDT.ReadXml("SysSetMkt.xml")

    End Sub
    Public Sub SaveSettings()
        WLDT.WriteXml("SysSetMkt.xml")

    End Sub

    ''' <summary>
    ''' A ColIndex outside the current rows raises an IndexOutOfRangeException from the rows
    ''' collection.
    ''' </summary>
    Public Sub SetHidden(ColIndex As Integer, H As Boolean)
        If H = True Then
            WLDT.Rows(ColIndex)(0) = "T"
        Else
            WLDT.Rows(ColIndex)(0) = "F"

        End If
        SaveSettings()

    End Sub

    Public Function Gethidden(ColIndex As Integer) As Boolean
        If WLDT.Rows(ColIndex)(0) = "T" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub SetEmpty(ColIndex As Integer, H As Boolean)
        If H = True Then
            WLDT.Rows(ColIndex)(2) = "T"
        Else
            WLDT.Rows(ColIndex)(2) = "F"

        End If
        SaveSettings()

    End Sub

    Public Function GetEmpty(ColIndex As Integer) As Boolean
        If WLDT.Rows(ColIndex)(2) = "T" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub SetLight(ColIndex As Integer, H As Boolean)
        If H = True Then
            WLDT.Rows(ColIndex)(1) = "T"
        Else
            WLDT.Rows(ColIndex)(1) = "F"

        End If
        SaveSettings()
    End Sub

    Public Function GetLight(ColIndex As Integer) As Boolean
        If WLDT.Rows(ColIndex)(1) = "T" Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The width is changed only in memory until another setter or SetDefaultSettings saves.
    ''' </summary>
    Public Sub SetWidth(Colindex As Integer, ColWidth As Integer)
        WLDT.Rows(Colindex)(3) = ColWidth

    End Sub
    Public Function GetWidth(ColIndex As Integer) As Integer
        GetWidth = WLDT.Rows(ColIndex)(3)
    End Function

End Class
End Namespace
