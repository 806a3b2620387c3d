' Builds a chart template from a hashtable of stored setting strings, turning colour strings into
' WPF colours and brushes with a ColorConverter. XmlToTemplate reads the settings in two passes.
' The first pass gives many keys their own fallback when conversion fails. The second pass
' re-reads most of the same keys, fills defaults for absent keys and settles the final grid,
' title-bar, line and indicator colours. It also stores the background and line-study colours in
' the form fields Bkcolor1, Bkcolor2 and lineCol, which keep those values even when the function
' ends up returning Nothing.
Imports System.Windows.Media.Effects
Imports System.Xml.Serialization
Imports ModulusFE.StockChartX
Imports System.Windows.Media
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinToolTip
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraMessageBox

Imports System.Windows
Imports System.Windows.Controls
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinToolbars
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns Nothing whenever an exception reaches either outer handler, for example when
    ''' BackGround, TextColor, UPColor or DownColor cannot be converted, since those reads have no
    ''' fallback of their own; callers must check the result for Nothing.
    ''' </summary>
    Public Function XmlToTemplate(ByVal HshTemplate As Hashtable) As ChTemplate
        Try
            Dim MyATemplate As New ChTemplate
            ' ConvertFromInvariantString returns Object, so the assignments below rely on implicit
            ' conversion to Color.
            Dim conv As New ColorConverter

            MyATemplate.Background = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("BackGround")))
            ' Bkcolor1 and Bkcolor2 are set here as a side effect and are not undone if a later
            ' step fails.
            Bkcolor1 = MyATemplate.Background.Color
            Try
                MyATemplate._Background2 = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("BackGround2")))
            Catch ex As Exception
                ' Without a usable BackGround2 the second background shares the Background brush
                ' object; the second pass later gives Background a new brush of the same colour,
                ' so _Background2 keeps this first one.
                MyATemplate._Background2 = MyATemplate.Background
            End Try
            Bkcolor2 = MyATemplate._Background2.Color
            Try
                MyATemplate.TitleTextColor = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("TitleTextColor")))
            Catch ex As Exception
                MyATemplate.TitleTextColor = New SolidColorBrush(Colors.Gray)
            End Try
            MyATemplate.FontForeground = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("TextColor")))
            MyATemplate.Foreground = MyATemplate.FontForeground
            MyATemplate.UpColor = conv.ConvertFromInvariantString(HshTemplate("UPColor"))
            MyATemplate.DownColor = conv.ConvertFromInvariantString(HshTemplate("DownColor"))
            Try
                ' The candle outline falls back to the text colour when this value cannot be
                ' converted.
                MyATemplate.CandleUpOutlineColor = conv.ConvertFromInvariantString(HshTemplate("CandelOutLineColor"))
            Catch ex As Exception
                MyATemplate.CandleUpOutlineColor = MyATemplate.FontForeground.Color
            End Try
            ' TextColor gets its own brush of the same colour, so it is a different object from
            ' FontForeground and Foreground.
            MyATemplate.TextColor = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("TextColor")))
            Try
                ' A failure here is ignored because the second pass assigns PlineColor again in
                ' every case that reaches it.
                MyATemplate.PlineColor = conv.ConvertFromInvariantString(HshTemplate("PLineColor"))
            Catch ex As Exception

            End Try
            Try
                MyATemplate.GridColor = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("GridColor")))
                MyATemplate.GridStroke = MyATemplate.GridColor
            Catch ex As Exception
                ' The black fallback only lasts when GridColor is present but unparsable; with the
                ' key absent the second pass switches the grid to the text colour.
                MyATemplate.GridColor = New SolidColorBrush(Colors.Black)
                MyATemplate.GridStroke = MyATemplate.GridColor
            End Try
            ' GridX, GridY, ThreeD and VolVisable are assigned straight from the stored values by
            ' implicit conversion, with no fallback, and are read again in the second pass.
            MyATemplate.GridX = HshTemplate("GridX")
            MyATemplate.GridY = HshTemplate("GridY")
            MyATemplate.ThreeD = HshTemplate("ThreeD")
            Try
                MyATemplate.TitleBarColor = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("TitleBarColor")))
            Catch ex As Exception
                ' The title bar falls back to the background brush; the second pass compares the
                ' two colours and turns this case into black.
                MyATemplate.TitleBarColor = MyATemplate.Background
            End Try
            MyATemplate.VolVisable = HshTemplate("VolVisable")
            ' PriceStyle defaults to 3 only when the key is absent; a present value is assigned as
            ' stored.
            If HshTemplate.ContainsKey("PriceStyle") Then MyATemplate.Mystyle = HshTemplate("PriceStyle") Else MyATemplate.Mystyle = 3
            Try
                ' If ShowPOS cannot be assigned, ShowPosLine keeps whatever value ChTemplate gave
                ' it.
                MyATemplate.ShowPosLine = HshTemplate("ShowPOS")
            Catch ex As Exception

            End Try

            ' The second pass overwrites first-pass values for the same keys, so for any key read
            ' twice the code below decides the result; a failure anywhere in this block is caught
            ' at its end and the function returns Nothing.
            Try
                MyATemplate.Background = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("BackGround")))
                MyATemplate.FontForeground = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("TextColor")))
                MyATemplate.Foreground = MyATemplate.FontForeground
                Try
                    ' Final grid rule: a present, parsable key gives that colour; an absent key
                    ' gives the text colour; a present but unparsable key leaves the first pass's
                    ' black brush, since the same conversion failed there too.
                    If HshTemplate.ContainsKey("GridColor") Then
                        MyATemplate.GridColor = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("GridColor")))
                    Else
                        MyATemplate.GridColor = MyATemplate.FontForeground
                    End If
                    MyATemplate.GridStroke = MyATemplate.GridColor
                Catch ex As Exception

                End Try

                MyATemplate.UpColor = conv.ConvertFromInvariantString(HshTemplate("UPColor"))
                MyATemplate.DownColor = conv.ConvertFromInvariantString(HshTemplate("DownColor"))
                MyATemplate.TextColor = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("TextColor")))

                MyATemplate.GridX = HshTemplate("GridX")
                MyATemplate.GridY = HshTemplate("GridY")
                MyATemplate.ThreeD = HshTemplate("ThreeD")
                ' Example: with no usable TitleBarColor the first pass copied Background, so the
                ' colours match and the title bar becomes black; a stored title-bar colour equal
                ' to the background also becomes black.
                If MyATemplate.TitleBarColor.Color = MyATemplate.Background.Color Then MyATemplate.TitleBarColor = New SolidColorBrush(Colors.Black)
                MyATemplate.VolVisable = HshTemplate("VolVisable")
                If HshTemplate.ContainsKey("PriceStyle") Then MyATemplate.Mystyle = HshTemplate("PriceStyle") Else MyATemplate.Mystyle = 3
                ' LineColor present gives that colour and absent gives red.
                If HshTemplate.ContainsKey("LineColor") Then MyATemplate.LineStudyColor = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("LineColor"))) Else MyATemplate.LineStudyColor = New SolidColorBrush(Colors.Red)
                If MyATemplate.LineStudyColor Is Nothing Then MyATemplate.LineStudyColor = New SolidColorBrush(Colors.Red)
                ' Only fully transparent black (all four channels 0) becomes red, as in the check
                ' at the end.
                If MyATemplate.LineStudyColor.Color.A = 0 And MyATemplate.LineStudyColor.Color.G = 0 And MyATemplate.LineStudyColor.Color.R = 0 And MyATemplate.LineStudyColor.Color.B = 0 Then
                    MyATemplate.LineStudyColor = New SolidColorBrush(Colors.Red)
                End If
                ' lineCol is captured before LineColor is read again below, and both apply the
                ' same rule, so lineCol matches the final LineStudyColor.
                lineCol = MyATemplate.LineStudyColor.Color
                If HshTemplate.ContainsKey("PLineColor") Then
                    ' Unlike the first pass, this read is unguarded, so a present but unparsable
                    ' PLineColor ends the second pass and the function returns Nothing.
                    MyATemplate.PlineColor = conv.ConvertFromInvariantString(HshTemplate("PLineColor"))
                Else
                    MyATemplate.PlineColor = Colors.Red
                End If

                If HshTemplate.ContainsKey("LineColor") Then
                    MyATemplate.LineStudyColor = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("LineColor")))
                Else
                    MyATemplate.LineStudyColor = New SolidColorBrush(Colors.Red)
                End If
                ' A PlineColor whose four channels are all zero is treated as unset and becomes
                ' red.
                If MyATemplate.PlineColor.A = 0 And MyATemplate.PlineColor.R = 0 And MyATemplate.PlineColor.G = 0 And MyATemplate.PlineColor.B = 0 Then
                    MyATemplate.PlineColor = Colors.Red
                End If
                If MyATemplate.LineStudyColor.Color.A = 0 And MyATemplate.LineStudyColor.Color.R = 0 And MyATemplate.LineStudyColor.Color.G = 0 And MyATemplate.LineStudyColor.Color.B = 0 Then
                    ' The brush created just above has its Color changed in place instead of being
                    ' replaced, giving the same red as the earlier check.
                    MyATemplate.LineStudyColor.Color = Colors.Red
                End If
                ' A failure converting any IndColor value stops this block, so that indicator and
                ' the ones after it keep the values ChTemplate already holds.
                Try

                    ' The raw stored UPColor string, not the parsed colour, picks the default
                    ' indicator palette, so the same colour written differently, such as #9DA6AD
                    ' without its alpha digits, takes the other branch. In both branches a stored
                    ' IndColor value wins over the default.
                    If HshTemplate("UPColor") = "#FF9DA6AD" Then
                        If HshTemplate.ContainsKey("IndColor1") Then
                            MyATemplate.Indicator1Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor1")))
                        Else
                            MyATemplate.Indicator1Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FF375CD4"))
                        End If
                        If HshTemplate.ContainsKey("IndColor2") Then
                            MyATemplate.Indicator2Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor2")))
                        Else
                            MyATemplate.Indicator2Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FFC91114"))
                        End If
                        If HshTemplate.ContainsKey("IndColor3") Then
                            MyATemplate.Indicator3Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor3")))
                        Else
                            MyATemplate.Indicator3Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FF18A01E"))
                        End If
                        If HshTemplate.ContainsKey("IndColor4") Then
                            MyATemplate.Indicator4Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor4")))
                        Else
                            MyATemplate.Indicator4Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FFA14AAB"))
                        End If
                        If HshTemplate.ContainsKey("IndColor5") Then
                            MyATemplate.Indicator5Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor5")))
                        Else
                            MyATemplate.Indicator5Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FFE1DA14"))
                        End If
                    Else
                        ' These defaults apply for any UPColor string other than the exact one
                        ' tested above.
                        If HshTemplate.ContainsKey("IndColor1") Then
                            MyATemplate.Indicator1Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor1")))
                        Else
                            MyATemplate.Indicator1Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FF133CAC"))
                        End If
                        If HshTemplate.ContainsKey("IndColor2") Then
                            MyATemplate.Indicator2Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor2")))
                        Else
                            MyATemplate.Indicator2Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FFC22218"))
                        End If
                        If HshTemplate.ContainsKey("IndColor3") Then
                            MyATemplate.Indicator3Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor3")))
                        Else
                            MyATemplate.Indicator3Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FF19CC10"))
                        End If
                        If HshTemplate.ContainsKey("IndColor4") Then
                            MyATemplate.Indicator4Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor4")))
                        Else
                            MyATemplate.Indicator4Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FF8B009B"))
                        End If
                        If HshTemplate.ContainsKey("IndColor5") Then
                            MyATemplate.Indicator5Color = New SolidColorBrush(conv.ConvertFromInvariantString(HshTemplate("IndColor5")))
                        Else
                            MyATemplate.Indicator5Color = New SolidColorBrush(conv.ConvertFromInvariantString("#FFBAA32D"))
                        End If
                    End If
                Catch ex As Exception

                End Try
                Try
                    If HshTemplate.ContainsKey("PanelCount") Then
                        ' PanelCount is assigned only when present; a failure here is ignored and
                        ' panelcount keeps ChTemplate's value.
                        MyATemplate.panelcount = HshTemplate("PanelCount")
                        For i = 0 To MyATemplate.panelcount - 1

                        Next
                    End If
                Catch ex As Exception

                End Try
                ' This is the only Return, reached only when both passes finish, so every other
                ' path out of the function yields Nothing.
                Return MyATemplate
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Function
End Class
