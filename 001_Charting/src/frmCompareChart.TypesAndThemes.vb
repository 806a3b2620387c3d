' Defines the compare-chart form's bar-size and span enums and delegate signatures, two theme
' handlers, and two small helper classes. Each theme handler restyles Chart1's first chart area,
' its axes, its first legend and the chart background, then stores the theme name with SaveSetting
' and calls ResetThemesCheck with its own menu item. The two handlers set the same properties in
' the same order and differ only in some colours and gradients, so a property added to one should
' be added to the other. The helpers are a menu item that draws as a labelled separator and a
' name/value pair.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmCompareChart
    Inherits System.Windows.Forms.Form

    Public Delegate Sub GeneralDelegate(Inner As InnerPeriods, MasterP As ToolStripButton)

    ''' <summary>
    ''' Values 1 to 7 are distinct, and each alias shares a value with one of them, so _MIN15, _m15
    ''' and _15M all equal 3. Because of this, calling ToString on a value may return any of its
    ''' names. A new bar size needs a value other than 1 to 9.
    ''' </summary>
    Public Enum InnerPeriods As Integer
        _1M = 1
        _M5 = 2
        _15M = 3
        _30M = 4
        _1H = 5
        _H4 = 6
        _D1 = 7
        ' The same bar sizes under the names that the chart-label code uses.
        _MIN1 = _1M
        _m1 = _1M
        _MIN5 = _M5
        _MIN15 = _15M
        _m15 = _15M
        _MIN30 = _30M
        _m30 = _30M
        _H1 = _1H
        ' One-second and three-minute bars, which no button of this form asks for.
        _SEC1 = 8
        _m3 = 9
    End Enum

    ''' <summary>
    ''' Each member's value is a plain number rather than an index from 0 to 8. For example,
    ''' _3Months is 90 and _1Year is 365, so casting a member to Integer gives that number.
    ''' </summary>
    Public Enum MasterPeriods As Integer
        OneDay = 1
        Towdays = 2
        FiveDays = 5
        _14Days = 14
        _30Days = 30
        _3Months = 90
        _6Months = 180
        _1Year = 365
        _2Year = 720
    End Enum

    ''' <summary>
    ''' This delegate has the same parameters as a BackgroundWorker RunWorkerCompleted handler, so
    ''' such a handler method can be bound to it.
    ''' </summary>
    Public Delegate Sub WorkerDelegate(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
    Private Delegate Sub WorkerDone(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

    ''' <summary>
    ''' Gives a flat white look: the primary and secondary colours are both white, so the gradient
    ''' styles produce no visible shading.
    ''' </summary>
    Private Sub WhiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WhiteToolStripMenuItem.Click
        Try
            Chart1.ChartAreas(0).BackColor = Color.White
            Chart1.ChartAreas(0).BackSecondaryColor = Color.White
            Chart1.ChartAreas(0).BackGradientStyle = GradientStyle.TopBottom
            Chart1.ChartAreas(0).BorderColor = Color.Black
            Chart1.ChartAreas(0).BorderDashStyle = ChartDashStyle.Solid
            Chart1.ChartAreas(0).BorderWidth = 1

            Chart1.ChartAreas(0).ShadowOffset = 0
            Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.LightGray
            Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.LightGray

            Chart1.BackColor = Color.White
            Chart1.BackSecondaryColor = Color.White
            Chart1.BackGradientStyle = GradientStyle.Center
            Chart1.ForeColor = Color.Black

            Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.Black
            Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
            ' This overrides the LightGray set a few lines above, so the X major grid ends up
            ' DarkGray; the Y grid is likewise overridden below.
            Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.DarkGray

            Chart1.ChartAreas(0).AxisX.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisX2.LineColor = Color.DarkGray

            Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Black
            Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.Black
            Chart1.ChartAreas(0).AxisY2.MajorGrid.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY2.MajorTickMark.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY2.LineColor = Color.DarkGray


            Chart1.Legends(0).ForeColor = Color.Black
            Chart1.Legends(0).BackColor = Color.Transparent
            Chart1.Legends(0).BorderColor = Color.DarkGray
            Chart1.Legends(0).ShadowOffset = 1

            Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.Black
            Chart1.ChartAreas(0).AxisY2.TitleForeColor = Color.Black
            Chart1.ChartAreas(0).AxisX.ScrollBar.BackColor = Color.White
            Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonColor = Color.LightGray
            Chart1.ChartAreas(0).AxisX.ScrollBar.LineColor = Color.LightGray

            ' Set to store theme
            SaveSetting("NORVAREL", "CompareChart", "Theme", "White")
            ' The save and the check update run only if every assignment above succeeded. The
            ' empty Catch swallows any failure, such as a missing chart area or legend, and the
            ' chart is then left partly restyled with the old theme still stored.
            ResetThemesCheck(WhiteToolStripMenuItem)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' This theme matches White except for a Lavender-to-white area with a HorizontalCenter
    ''' gradient, a LightSteelBlue-to-white chart background, and a LightGray scroll bar with a
    ''' DarkGray line.
    ''' </summary>
    Private Sub GrayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrayToolStripMenuItem.Click
        Try

            Chart1.ChartAreas(0).BackColor = Color.Lavender
            Chart1.ChartAreas(0).BackSecondaryColor = Color.White
            Chart1.ChartAreas(0).BackGradientStyle = GradientStyle.HorizontalCenter
            Chart1.ChartAreas(0).BorderColor = Color.Black
            Chart1.ChartAreas(0).BorderDashStyle = ChartDashStyle.Solid
            Chart1.ChartAreas(0).BorderWidth = 1

            Chart1.ChartAreas(0).ShadowOffset = 0
            Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.LightGray
            Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.LightGray

            Chart1.BackColor = Color.LightSteelBlue
            Chart1.BackSecondaryColor = Color.White
            Chart1.BackGradientStyle = GradientStyle.Center
            Chart1.ForeColor = Color.Black

            Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.Black
            Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
            Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.DarkGray

            Chart1.ChartAreas(0).AxisX.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisX2.LineColor = Color.DarkGray

            Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Black
            Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY2.LabelStyle.ForeColor = Color.Black
            Chart1.ChartAreas(0).AxisY2.MajorGrid.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY2.MajorTickMark.LineColor = Color.DarkGray
            Chart1.ChartAreas(0).AxisY2.LineColor = Color.DarkGray


            Chart1.Legends(0).ForeColor = Color.Black
            Chart1.Legends(0).BackColor = Color.Transparent
            Chart1.Legends(0).BorderColor = Color.DarkGray
            Chart1.Legends(0).ShadowOffset = 1

            Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.Black
            Chart1.ChartAreas(0).AxisY2.TitleForeColor = Color.Black
            Chart1.ChartAreas(0).AxisX.ScrollBar.BackColor = Color.LightGray
            Chart1.ChartAreas(0).AxisX.ScrollBar.ButtonColor = Color.LightGray
            Chart1.ChartAreas(0).AxisX.ScrollBar.LineColor = Color.DarkGray


            ' Set to store theme
            SaveSetting("NORVAREL", "CompareChart", "Theme", "Gray")
            ' As in the White handler, the stored value "Gray" is written only after all styling
            ' succeeds.
            ResetThemesCheck(GrayToolStripMenuItem)

        Catch ex As Exception
        End Try
    End Sub

End Class



''' <summary>
''' TextToolStripSeparator allows to have text inside a separator.
''' </summary>
Public Class TextToolStripSeparator
    Inherits ToolStripMenuItem

    Public Sub New()
    End Sub

    ''' <summary>
    ''' At run time this returns False, so the item can't be highlighted or clicked like a normal
    ''' entry. In the designer it stays selectable so it can still be edited.
    ''' </summary>
    Public Overrides ReadOnly Property CanSelect() As Boolean
        Get
            Return DesignMode
        End Get
    End Property

    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            ' Leading and trailing dashes and spaces are stripped first, so setting an already
            ' decorated text does not stack the decoration: "---- Themes -------" trims to
            ' "Themes" and comes back unchanged. Dashes at the ends of the label itself are also
            ' lost, so "-x-" becomes "x". A Nothing value throws here.
            value = value.Trim(New Char() {"-"c, " "c})
            MyBase.Text = "---- " & value & " -------"
        End Set
    End Property
End Class


Public Class CCBoxItem
    Public Property Value As Integer
    Public Property Name As String

    ''' <summary>
    ''' With this constructor, Name stays Nothing and Value stays 0, so ToString gives "name: '',
    ''' value: 0".
    ''' </summary>
    Sub New()

    End Sub

    Sub New(name As String, val As Integer)
        Me.Name = name
        Me.Value = val
    End Sub

    ''' <summary>
    ''' For ("Alpha", 3) this returns "name: 'Alpha', value: 3". A list control with no
    ''' DisplayMember shows this text for the item.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("name: '{0}', value: {1}", Me.Name, Me.Value)
    End Function
End Class
