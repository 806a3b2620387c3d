' Option Compare Text makes every string = and <> in this file case-insensitive, including the
' empty-text checks in NumberToTxt. The module reads two kinds of JSON order responses, loads a
' custom list file into strings, relays calls from chart, positions, cash and announcement screens
' to module events, and writes an amount in Arabic words. The parts share no state beyond the
' SetFolder path and the module's events.
Option Compare Text

Imports System.ServiceModel
Imports System.ServiceModel.Description

Imports Newtonsoft.Json
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Newtonsoft.Json.Linq


Namespace CYBENIX
Partial Module Master

    ''' <summary>
    ''' Holds one edit as a cell index, a column index and the old and new text values.
    ''' </summary>
    Public Class UpdateValues
        Public CellIndex As Integer
        Public ColumnIndex As Integer
        Public OldValue As String
        Public NewValue As String
    End Class


    ''' <summary>
    ''' Walks the top-level properties of the response JSON and copies only OrderId and message into
    ''' a new PlaceOrderResponse. Any exception, including malformed JSON, returns Nothing instead
    ''' of a partly filled object.
    ''' </summary>
    Function GetPlaceOrderResponse(Response As String) As PlaceOrderResponse

        Dim placeOrd As New PlaceOrderResponse
        Try


            Using sr As IO.StringReader = New IO.StringReader(Response)
                Using reader As JsonTextReader = New JsonTextReader(sr)

                    ' The serializer is typed Object, so Deserialize binds late. The root must be
                    ' a JSON object, because any other root makes the JObject conversion throw,
                    ' which ends in Nothing.
                    Dim serializer As Object = New JsonSerializer()


                    Dim jObj As JObject = serializer.Deserialize(reader)


                    For Each item As KeyValuePair(Of String, JToken) In jObj

                        ' Both sides are uppercased, so "orderid" and "ORDERID" match the same
                        ' case. Unknown keys are ignored, and a missing key leaves that property
                        ' at its default.
                        Select Case item.Key.ToUpper

                            Case "OrderId".ToUpper
                                placeOrd.OrderId = item.Value

                            Case "message".ToUpper
                                placeOrd.Message = item.Value

                        End Select
                    Next


                End Using

            End Using

            Return placeOrd

        Catch ex As Exception

        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' There are three outcomes. A Nothing input returns Nothing, parsed JSON returns the
    ''' deserialized object, and a parse exception returns the empty CommissionResponse made on the
    ''' first line. Callers can therefore tell bad JSON (empty object) apart from no input
    ''' (Nothing).
    ''' </summary>
    Function ParseCommessionResponse(Response As String) As CommissionResponse
        Dim commResponse As New CommissionResponse

        Try
            If Not (Response Is Nothing) Then
                commResponse = JsonConvert.DeserializeObject(Of CommissionResponse)(Response)
                Return commResponse
            End If

        Catch ex As Exception
            Return commResponse
        End Try

        Return Nothing

    End Function

    Partial Public Class CommissionResponse

        ''' <summary>
        ''' Every field is a String, so numeric JSON values arrive as text. Json.NET matches these
        ''' property names case-insensitively.
        ''' </summary>
        Public Property commission As String
        Public Property Quantity As String
        Public Property price As String
        Public Property OrderValue As String
        Public Property currencySymbol As String
        Public Property currencyDecimals As String

    End Class
    ''' <summary>
    ''' Reads all.WL from the WLCustome folder under SetFolder and splits it on carriage returns. It
    ''' returns the trimmed rows, an empty list when no row qualifies, or Nothing when reading
    ''' fails, for example when the file is missing.
    ''' </summary>
    Function GetCustomWLs() As List(Of String)
        Try
            Dim WLsTxt As String = System.IO.File.ReadAllText(SetFolder & "WLCustome\all.WL")
            Dim Wls As List(Of String) = New List(Of String)
            Dim Rows As String() = WLsTxt.Split(vbCr)


            If Rows.Length > 0 Then

                For i As Integer = 0 To Rows.Length - 1
                    ' Rows of one character or fewer after Trim are dropped, which removes blank
                    ' lines.
                    If Len(Trim(Rows(i))) > 1 Then
                        Wls.Add(Trim(Rows(i)))
                    End If
                Next

            End If

            Return Wls

        Catch ex As Exception

        End Try

        Return Nothing
    End Function

#Region "PassOrderOnChart"

    ''' <summary>
    ''' Each sub in these regions only raises a module event with its arguments, so screens can
    ''' react to one another without direct references. When no handler is attached, nothing
    ''' happens.
    ''' </summary>
    Public Sub ClearAcc4TriggersCntrl()
        RaiseEvent ClearAccTellTriggers()
    End Sub

    Sub SendPositions(ByVal obj As Object)
        RaiseEvent PassPositions(obj)
    End Sub
    Public Sub ClearAcc4Positions()
        RaiseEvent ClearAccTellPositions()
    End Sub

    Public Sub SetPortfolioCalled(ByVal bool As Boolean)
        RaiseEvent IsPortfolioCalled(bool)
    End Sub


    Public Sub PosDoStopLossPositions(Pos_Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow)
        RaiseEvent DoStopLoss4Positions(Pos_Selected_Row)
    End Sub

    Public Sub PosDoTakeProfitPositions(Pos_Selected_Row As Infragistics.Win.UltraWinGrid.UltraGridRow)
        RaiseEvent DoTakeProfit4Positions(Pos_Selected_Row)
    End Sub

#End Region
#Region "Cash Flow"
    Public Sub ClearAcc4CashCntrl()
        RaiseEvent ClearAccTellCash()
    End Sub
#End Region

#Region "Announcement"


    Public Sub SendTheAnnouncements(ByVal AnnounceList As Hashtable, ByVal NewIDsList As List(Of String), ByVal RemoveIDsList As List(Of String))
        Try
            ' SendAnnouncementsEvent is the event's backing delegate, and RaiseEvent does nothing
            ' when it is Nothing. Both branches pass the same three arguments, and any exception
            ' thrown by a handler is swallowed here.
            If SendAnnouncementsEvent Is Nothing Then
                RaiseEvent SendAnnouncements(AnnounceList, NewIDsList, RemoveIDsList)
            Else
                RaiseEvent SendAnnouncements(AnnounceList, NewIDsList, RemoveIDsList)
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Converts an amount to Arabic words. Whole groups are followed by MyCur and the fraction by
    ''' MySubCur. Dec3Digit selects three decimal places instead of two.
    ''' </summary>
    Public Function NumberToTxt(ByVal TheNo As Double, ByVal MyCur As String, ByVal MySubCur As String, Optional ByVal Dec3Digit As Boolean = False) As String
        ' Amounts above twelve integer digits return an empty string, because the fixed-width
        ' format below has room for only twelve.
        If (Dec3Digit And TheNo > 999999999999.999) Or (Dec3Digit = False And TheNo > 999999999999.99) Then
            Return ""
        Else
            Dim MyAmount As String
            Dim BreakAmount As String
            Dim MyDigit As String
            Dim Units As String
            Dim Tens As String
            Dim Hundreds As String
            Dim Eleven As String
            Dim Twelve As String
            Dim Count As Integer
            Dim MyStr As String
            Dim Million As String
            Dim Billions As String
            Dim Thousand As String
            Dim Billion As String
            Dim AndSeparator As String = " و"
            Dim Tafkeet, TafkeetBillions As String
            If TheNo = 0 Then
                Return "صفر"
            Else


                ' Each table is indexed by one digit, and index 0 is empty so zero digits add no
                ' text. TPow(1) is the suffix used for 13 to 19 after the unit word.
                Dim Pow(9) As String
                Dim TPow(9) As String
                Dim HPow(9) As String


                Pow(0) = ""
                Pow(1) = "واحد"
                Pow(2) = "إثنان"
                Pow(3) = "ثلاثة"
                Pow(4) = "أربعة"
                Pow(5) = "خمسة"
                Pow(6) = "ستة"
                Pow(7) = "سبعة"
                Pow(8) = "ثمانية"
                Pow(9) = "تسعة"

                TPow(0) = ""
                TPow(1) = " عشر"
                TPow(2) = "عشرون"
                TPow(3) = "ثلاثون"
                TPow(4) = "أربعون"
                TPow(5) = "خمسون"
                TPow(6) = "ستون"
                TPow(7) = "سبعون"
                TPow(8) = "ثمانون"
                TPow(9) = "تسعون"

                HPow(0) = ""
                HPow(1) = "مئة"
                HPow(2) = "مئتان"
                HPow(3) = "ثلاثمائة"
                HPow(4) = "اربعمائة"
                HPow(5) = "خمسمائة"
                HPow(6) = "ستمائة"
                HPow(7) = "سبعمائة"
                HPow(8) = "تمانمائة"
                HPow(9) = "تسعمائة"


                If Dec3Digit Then
                    ' Zero-padding gives a fixed layout. For example, 1250.5 becomes
                    ' "000000001250.50", with the decimal point always at position 13.
                    MyAmount = Format(TheNo, "000000000000.000")
                Else
                    MyAmount = Format(TheNo, "000000000000.00")
                End If

                ' Count 0, 3, 6 and 9 read the four integer groups of three digits from the top
                ' down, and Count 12 reads the fraction. Mid(Count+2) skips the point. With two
                ' decimals only two characters exist, so a "0" is prefixed: ".50" gives "050".
                For Count = 0 To 14 Step 3
                    If Count >= 12 Then
                        If (Dec3Digit) Then
                            BreakAmount = Mid(MyAmount, Count + 2, 3)
                        Else
                            BreakAmount = "0" & Mid(MyAmount, Count + 2, 3)
                        End If
                    Else
                        BreakAmount = Mid(MyAmount, Count + 1, 3)
                    End If
                    ' The digit string is converted to a number for the comparison, so an all-zero
                    ' group is skipped and its part stays empty.
                    If Mid(BreakAmount, 1, 3) > 0 Then
                        'Hundreds
                        MyDigit = Mid(BreakAmount, 1, 1)
                        Hundreds = HPow(MyDigit)
                        'Units
                        MyDigit = Mid(BreakAmount, 3, 1)
                        Units = Pow(MyDigit)
                        'Tens
                        MyDigit = Mid(BreakAmount, 2, 1)
                        Tens = TPow(MyDigit)

                        ' Tens and units of 10, 11 or 12 have special words. For 11 and 12, those
                        ' words replace the usual units-plus-tens text further down.
                        If Mid(BreakAmount, 2, 2) = 11 Then
                            Eleven = "أحد عشر"
                        End If

                        If Mid(BreakAmount, 2, 2) = 12 Then
                            Twelve = "أثنا عشر"
                        End If

                        If Mid(BreakAmount, 2, 2) = 10 Then
                            Tens = "عشرة"
                        End If

                        If Mid(BreakAmount, 1, 1) > 0 And Mid(BreakAmount, 2, 2) > 0 Then
                            Hundreds = Hundreds & AndSeparator
                        End If

                        ' Units come before tens, joined by the separator, when the tens digit is
                        ' 2 or more. For example, 25 gives the five word, the separator, then the
                        ' twenty word. For 13 to 19 the two words simply touch.
                        If Mid(BreakAmount, 3, 1) > 0 And Mid(BreakAmount, 2, 1) > 1 Then
                            Units = Units & AndSeparator
                        End If


                        MyStr = Hundreds & Units & Tens


                        If Mid(BreakAmount, 3, 1) = 1 And Mid(BreakAmount, 2, 1) = 1 Then
                            MyStr = Hundreds & Eleven
                            If Mid(BreakAmount, 1, 1) = 0 Then
                                MyStr = Eleven
                            End If
                        End If

                        If Mid(BreakAmount, 3, 1) = 2 And Mid(BreakAmount, 2, 1) = 1 Then
                            MyStr = Hundreds & Twelve
                            If Mid(BreakAmount, 1, 1) = 0 Then
                                MyStr = Twelve
                            End If
                        End If


                        ' Scale words: a group above 10 takes the singular scale word after its
                        ' number, and 3 to 10 take the plural. Exactly 1 or 2 is replaced by the
                        ' bare scale word. The Count 6 branch tests only the units digit, which is
                        ' enough for values up to 10.
                        If Count = 0 And MyStr <> "" Then
                            If Mid(BreakAmount, 1, 3) > 10 Then
                                Million = MyStr & " مليار"
                            Else
                                Million = MyStr & " مليارات"
                                If Mid(BreakAmount, 1, 3) = 1 Then
                                    Million = " مليار"
                                End If
                                If Mid(BreakAmount, 1, 3) = 2 Then
                                    Million = " مليارات"
                                End If
                            End If
                        End If

                        If Count = 3 And MyStr <> "" Then
                            If Mid(BreakAmount, 1, 3) > 10 Then
                                Billions = MyStr & " مليون"
                            Else
                                Billions = MyStr & " ملايين"
                                If Mid(BreakAmount, 1, 3) = 1 Then
                                    Billions = " مليون"
                                End If
                                If Mid(BreakAmount, 1, 3) = 2 Then
                                    Billions = " ملايين"
                                End If
                            End If
                        End If
                        If Count = 6 And MyStr <> "" Then
                            If Mid(BreakAmount, 1, 3) > 10 Then
                                Thousand = MyStr & " ألف"
                            Else
                                Thousand = MyStr & " آلاف"
                                If Mid(BreakAmount, 3, 1) = 1 Then
                                    Thousand = " ألف"
                                End If
                                If Mid(BreakAmount, 3, 1) = 2 Then
                                    Thousand = " آلاف"
                                End If
                            End If

                        End If
                        ' The Count 9 group gets no scale word, and Count 12 holds the fraction
                        ' words.
                        If Count = 9 And MyStr <> "" Then
                            Billion = MyStr
                        End If
                        If Count = 12 And MyStr <> "" Then
                            Tafkeet = MyStr
                        End If
                    End If
                Next

                ' A separator is added after a part only when some lower integer part follows it.
                ' Parts never assigned are Nothing, which compares equal to "" and concatenates as
                ' empty text.
                If Million <> "" Then
                    If (Billions <> "" Or Thousand <> "" Or Billion <> "") Then
                        Million = Million & AndSeparator
                    End If
                End If

                If Billions <> "" Then
                    If (Thousand <> "" Or Billion <> "") Then
                        Billions = Billions & AndSeparator
                    End If
                End If

                If Thousand <> "" Then
                    If (Billion <> "") Then
                        Thousand = Thousand & AndSeparator
                    End If
                End If

                ' For 1250.5 the result is the thousand word, the separator, "two hundred and
                ' fifty", MyCur, the separator, "fifty", then MySubCur. A fraction with no integer
                ' part gives only the fraction words and MySubCur.
                If Tafkeet <> "" Then
                    If Million <> "" Or Billions <> "" Or Thousand <> "" Or Billion <> "" Then
                        Return TafkeetBillions & Million & Billions & Thousand & Billion & " " & MyCur & AndSeparator & Tafkeet & " " & MySubCur
                    Else
                        Return TafkeetBillions & Tafkeet & " " & MySubCur
                    End If
                Else
                    Return TafkeetBillions & Million & Billions & Thousand & Billion & " " & MyCur
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Plain record pairing a user ID and title with an expiry date.
    ''' </summary>
    Class ExpiredDoc
        Public Property UserID As String
        Public Property Title As String
        Public Property ExpireDate As Date
    End Class

End Module
End Namespace
