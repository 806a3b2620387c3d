' Colours and labels each treemap node from the MapInfo bound to it. Parent items are left alone,
' and items with TickerId 0 get a neutral gray tile. Every other item gets a font size from FSize,
' a tooltip built from its fields, and a fill chosen by the percent band it falls into. Gains use
' four shades of green and losses four shades of red, brighter for larger moves. Nodes whose data
' is not a MapInfo are left unchanged.
Imports Infragistics.Controls.Charts

Public Class MyMapper
    Inherits ValueMapper

    Private Shared fs As Double = 1
    ''' <summary>
    ''' The green channel falls from 255 to 148 across the plus brushes, so the largest gains get
    ''' the brightest green. The mines brushes do the same in the red channel.
    ''' </summary>
    Dim plus5brush As System.Windows.Media.SolidColorBrush = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromArgb(CType(255,Byte) , CType(0,Byte) , CType(255,Byte) , CType(0,Byte) ))
    Dim plus3brush As System.Windows.Media.SolidColorBrush = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromArgb(CType(255,Byte) , CType(0,Byte) , CType(218,Byte) , CType(0,Byte) ))
    Dim plus1brush As System.Windows.Media.SolidColorBrush = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromArgb(CType(255,Byte) , CType(0,Byte) , CType(193,Byte) , CType(0,Byte) ))
    Dim plus0brush As System.Windows.Media.SolidColorBrush = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromArgb(CType(255,Byte) , CType(0,Byte) , CType(148,Byte) , CType(0,Byte) ))
    Dim mines5brush As System.Windows.Media.SolidColorBrush = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromArgb(CType(255,Byte) , CType(255,Byte) , CType(0,Byte) , CType(0,Byte) ))
    Dim mines3brush As System.Windows.Media.SolidColorBrush = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromArgb(CType(255,Byte) , CType(218,Byte) , CType(0,Byte) , CType(0,Byte) ))
    Dim mines1brush As System.Windows.Media.SolidColorBrush = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromArgb(CType(255,Byte) , CType(193,Byte) , CType(0,Byte) , CType(0,Byte) ))
    Dim mines0brush As System.Windows.Media.SolidColorBrush = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Color.FromArgb(CType(255,Byte) , CType(148,Byte) , CType(0,Byte) , CType(0,Byte) ))
    Dim zerobrush As System.Windows.Media.SolidColorBrush = New System.Windows.Media.SolidColorBrush(System.Windows.Media.Colors.LightGray)
    ''' <summary>
    ''' Any exception inside is caught and dropped. Properties already set on the node before the
    ''' failure, such as the font size or tooltip, keep the values they were given.
    ''' </summary>
    Public Overrides Sub MapValue(node As Infragistics.Controls.Charts.TreemapNode)
        Try
            If TypeOf node.DataContext Is MapInfo Then
                Dim dataItem As MapInfo = CType(node.DataContext, MapInfo)

                If dataItem.IsParent Then
                    Return
                End If

                ' This branch sets no tooltip and keeps the node's existing foreground.
                If dataItem.TickerId = 0 Then
                    node.FontSize = 20
                    node.Fill = zerobrush
                    Exit Sub
                End If

                node.FontSize = (1 + dataItem.FSize) * 8
                Dim str$ = ""

                ' Only the first piece of Name, after splitting on the line-break separator, is
                ' shown as the symbol.
                str &= "Symbol : " & dataItem.Name.Split(vbCrLf).ElementAt(0) & vbCrLf
                str &= "Name : " & dataItem.Description & vbCrLf
                str &= "Price : " & dataItem.Price & vbCrLf
                str &= "Change : " & Math.Round(dataItem.Change, 3) & vbCrLf
                str &= "Percent : " & Math.Round(dataItem.Percent, 3)
                System.Windows.Controls.ToolTipService.SetToolTip(node, str)

                If dataItem.Percent > 0 Then
                    node.Foreground = Windows.Media.Brushes.Black
                    ' Cases are tested top down, so the first matching threshold wins. For
                    ' example, 4.2 fails >= 5, matches >= 3 and gets plus3brush, while 0.4 falls
                    ' through to > 0.
                    Select Case dataItem.Percent
                        Case >= 5
                            node.Fill = plus5brush
                        Case >= 3
                            node.Fill = plus3brush
                        Case >= 1
                            node.Fill = plus1brush
                        Case > 0
                            node.Fill = plus0brush
                    End Select

                ElseIf dataItem.Percent < 0 Then
                    ' Mirrors the gain bands: -3.5 fails <= -5 and matches <= -3. Every loss band
                    ' puts white text on the red fill.
                    Select Case dataItem.Percent
                        Case <= -5
                            node.Fill = mines5brush
                            node.Foreground = Windows.Media.Brushes.White
                        Case <= -3
                            node.Fill = mines3brush
                            node.Foreground = Windows.Media.Brushes.White
                        Case <= -1
                            node.Fill = mines1brush
                            node.Foreground = Windows.Media.Brushes.White
                        Case < 0
                            node.Fill = mines0brush
                            node.Foreground = Windows.Media.Brushes.White
                    End Select
                Else
                    node.Fill = zerobrush
                    node.Foreground = Windows.Media.Brushes.Black
                End If

            End If


        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Does nothing, so a node keeps the fill, font and tooltip that MapValue gave it.
    ''' </summary>
    Public Overrides Sub ResetValue(node As Infragistics.Controls.Charts.TreemapNode)

    End Sub
End Class
