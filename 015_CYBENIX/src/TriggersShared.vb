' Holds process-wide state for the trigger screens and a gzip extraction helper. TriggersShared
' keeps module-level datasets, the active grid row, the current selections, four shared fonts and
' paired label strings whose names end in En or Ar, all exposed as public fields with no accessor
' around them. It also validates email addresses against one regular expression. zippublic
' decompresses a single gzip file into a target directory, streaming through a fixed buffer so the
' whole file is never held in memory.
Imports Infragistics.Win.UltraWinGrid

Namespace CYBENIX
Module TriggersShared

    ''' <summary>
    ''' Module fields have one copy for the whole process, so every form reading Ds or FixDs sees
    ''' whatever the last writer stored. Both start as Nothing until something assigns them.
    ''' </summary>
    Public Ds As Data.DataSet
    Public FixDs As Data.DataSet
    Public EmptyDs As DataSet
    ''' <summary>
    ''' DsLength and FixDsLength are kept apart from the datasets and start at 0. Nothing in this
    ''' module updates them when Ds or FixDs change.
    ''' </summary>
    Public DsLength As Integer
    Public FixDsLength As Integer
    ''' <summary>
    ''' MTActiveRow starts as Nothing, so readers need to check it before touching its cells.
    ''' </summary>
    Public MTActiveRow As UltraGridRow
    Public MarketStatusDs As DataSet
    Public NewMarketStatusDs As DataSet
    ''' <summary>
    ''' Built once, when the module is first touched, so a later change to Master.ServerPath does
    ''' not reach this path.
    ''' </summary>
    Public MyServerPath = Master.ServerPath & "/ebrokerage_lib/api/"

    ''' <summary>
    ''' These selection holders are declared without As, so they are Object fields that start out
    ''' holding empty strings.
    ''' </summary>
    Public SelectedOperator = ""
    Public SelectedCondition = ""
    Public SelectedLanguage = ""
    Public OperationSelected = ""
    Public TSerialNo = ""
    ''' <summary>
    ''' These fonts are single shared instances, so disposing one from a form breaks every other
    ''' control that still uses it.
    ''' </summary>
    Public ArFontReg As New Font("Tahoma", 8.25, FontStyle.Regular)
    Public EnFontReg As New Font("Verdana", 8.25, FontStyle.Regular)
    Public ArFontB As New Font("Tahoma", 8.25, FontStyle.Bold)
    Public EnFontB As New Font("Verdana", 8.25, FontStyle.Bold)

    ''' <summary>
    ''' The En block and the Ar block below use matching name stems, so a form can take the text for
    ''' the same control from either set by suffix. A label added to one block needs its partner in
    ''' the other.
    ''' </summary>
    Public TriggersUltraTabControlEn As String = "Add New Trigger"
    Public TriggerLanguageLabelEn As String = "Language:"
    Public InvstNumberLabelEn As String = "Investor Number:"
    Public InvstNameLabelEn As String = "Investor Name:"
    Public TriggerTypeGroupBoxEn As String = "Trigger Type"
    Public TriggerTypeOrderEn As String = "Trigger an Order"
    Public TriggerTypeAlertEn As String = "Trigger an alert"
    Public OrderActionLabelEn As String = "Action:"
    Public OrderQuantityLblEn As String = "Quantity:"
    Public OrderValueMarketEn As String = "Market Value"
    Public OrderValueLimitEn As String = "Limit Value (AED)"
    Public TriggerMarketLabelEn As String = "Market:"
    Public TriggerSymbolLabelEn As String = "Symbol:"
    Public TriggerConditionLabelEn As String = "Condition:"
    Public TriggerOperatorLabelEn As String = "Operator:"
    Public TriggerEmailLabelEn As String = "Send an email notification to:"
    Public TriggerOpAmountLabelEn As String = "Op. Amount:"
    Public TriggerExpiryLabelEn As String = "Set this trigger to expire in:"
    Public TriggerDaysLabelEn As String = "days"
    Public Trigger60LabelEn As String = "(up to 60 days from today)"
    Public TriggerSelectEn As String = "Select"
    Public TriggerClearEn As String = "Clear"
    Public TriggerExitEn As String = "Exit"
    Public TriggerSaveEn As String = "Submit Changes"
    Public TriggerExpirationLabelEn As String = "Expiration:"
    Public InvestorInformationGroupEn As String = "Investor Information"
    Public TriggerTypeGroupEn As String = "Trigger Type"
    Public OrderSpecificationsGroupEn As String = "Order Specifications"
    Public TriggerCriteriaGroupEn As String = "Trigger Criteria"
    Public TriggerExpirationInformationGroupEn As String = "Trigger Expiration Information"
    Public MTValidityPeriodLabelEn As String = "Validity Period"
    Public MTCompletedCheckboxLebelEn As String = "Completed"
    Public MTExpiredCheckboxLabelEn As String = "Expired"
    Public MTActiveCheckboxLabelEn As String = "Active"
    Public MTStockOrderCheckboxLabelEn As String = "Stock Order"
    Public MTAlertsCheckboxLabelEn As String = "Alerts"
    Public MTStartingDateLabelEn As String = "Starting Period"
    Public MTEndingDateLabelEn As String = "Ending Period"

    Public TriggersUltraTabControlAr As String = "ÅÖÇÝÉ ÃãÑ ÊÏÇæáí"
    Public TriggerLanguageLabelAr As String = ":ÇááÛÉ"
    Public InvstNumberLabelAr As String = ":ÑÞã ÇáãÓÊËãÑ"
    Public InvstNameLabelAr As String = ":ÅÓã ÇáãÓÊËãÑ"
    Public TriggerTypeGroupBoxAr As String = "äæÚ ÇáÃãÑ ÇáÊÏÇæáí"
    Public TriggerTypeOrderAr As String = "ÅØáÇÞ ÃãÑ ÊÌÇÑÉ"
    Public TriggerTypeAlertAr As String = "ÅØáÇÞ ÊäÈíå"
    Public OrderActionLabelAr As String = ":ÇáÚãáíÉ"
    Public OrderQuantityLblAr As String = ":ÇáßãíÉ"
    Public OrderValueMarketAr As String = "ÇáÞíãÉ ÇáÓæÞíÉ"
    Public OrderValueLimitAr As String = "ÓÚÑ ãÍÏÏ (ÏÑåã ÅãÇÑÇÊí)"
    Public TriggerMarketLabelAr As String = ":ÇáÓæÞ"
    Public TriggerSymbolLabelAr As String = ":ÇáÑãÒ"
    Public TriggerConditionLabelAr As String = ":ÇáÔÑØ"
    Public TriggerOperatorLabelAr As String = ":äæÚ ÇáÔÑØ"
    Public TriggerEmailLabelAr As String = ":ÅÑÓÇá ÑÓÇáÉ ÇáßÊÑæäíÉ ááÚäæÇä"
    Public TriggerOpAmountLabelAr As String = ":ÇáÓÚÑ ÍÓÈ ÇáÔÑØ"
    Public TriggerExpiryLabelAr As String = ":ãÏÉ ÇáÕáÇÍíÉ"
    Public TriggerDaysLabelAr As String = "íæã"
    Public Trigger60LabelAr As String = "(áãÏÉ ÃÞÕÇåÇ 60 íæã ãä ÊÇÑíÎ Çáíæã)"
    Public TriggerSelectAr As String = "ÅÎÊíÇÑ"
    Public TriggerClearAr As String = "ãÓÍ"
    Public TriggerExitAr As String = "ÎÑæÌ"
    Public TriggerSaveAr As String = "ÍÝÙ ÇáÊÛííÑÇÊ"
    Public TriggerExpirationLabelAr = ":ÝÆÉ ãÏÉ ÇáÕáÇÍíÉ"
    Public InvestorInformationGroupAr As String = "ãÚáæãÇÊ ÇáãÓÊËãÑ"
    Public TriggerTypeGroupAr As String = "äæÚ ÇáÃãÑ ÇáÊáÞÇÆí"
    Public OrderSpecificationsGroupAr As String = "ãæÇÕÝÇÊ ÇáØáÈ"
    Public TriggerCriteriaGroupAr As String = "ÎÕÇÆÕ ÇáÃãÑ ÇáÊáÞÇÆí"
    Public TriggerExpirationInformationGroupAr As String = "ãÚáæãÇÊ ÕáÇÍíÉ ÇáÃãÑ ÇáÊáÞÇÆí"
    Public MTValidityPeriodLabelAr As String = "ÝÊÑÉ ÇáÕáÇÍíÉ"
    Public MTCompletedCheckboxLebelAr As String = "ãßÊãá"
    Public MTExpiredCheckboxLabelAr As String = "ãäÊåí"
    Public MTActiveCheckboxLabelAr As String = "ÝÚÇá"
    Public MTStockOrderCheckboxLabelAr As String = "ÃãÑ ÊÌÇÑÉ"
    Public MTAlertsCheckboxLabelAr As String = "ÃãÑ ÊäÈíå"
    Public MTStartingDateLabelAr As String = "ÈÏÇíÉ ÇáÝÊÑÉ"
    Public MTEndingDateLabelAr As String = "äåÇíÉ ÇáÝÊÑÉ"

    ''' <summary>
    ''' Starts at 0, and no code in this module changes it.
    ''' </summary>
    Public MarketDataFilledFlag As Integer = 0

    Public Function EmailAddressCheck(ByVal emailAddress As String) As Boolean

        Dim pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        ' Regex.Match throws ArgumentNullException when emailAddress is Nothing, so callers must
        ' pass a string.
        Dim emailAddressMatch As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(emailAddress, pattern)
        ' The ^ and $ anchors make success mean the whole string matched, not just a substring. An
        ' empty string therefore fails and returns False.
        If (emailAddressMatch.Success) Then
            EmailAddressCheck = True
        Else
            EmailAddressCheck = False
        End If

    End Function

End Module

''' <summary>
''' zippublic holds no state, and each call opens and closes its own streams.
''' </summary>
Module zippublic
    ''' <summary>
    ''' Only one trailing extension is removed from the output name. For example,
    ''' "C:\in\prices.csv.gz" with targetDir "D:\out" becomes "D:\out\prices.csv".
    ''' </summary>
    Sub ExtractGZipSample(ByVal gzipFileName As String, ByVal targetDir As String)
        ' Use a 4K buffer. Any larger is a waste.    
        Dim dataBuffer(4095) As Byte

        ' FileMode.Open requires the archive to exist and throws otherwise. The nested Using
        ' blocks close the output, gzip and input streams in reverse order even when the copy
        ' throws.
        Using fs As System.IO.Stream = New System.IO.FileStream(gzipFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' The gzip stream pulls compressed bytes from fs and yields them uncompressed. Input
            ' that is not gzip data raises an exception once reading begins.
            Using gzipStream As New ICSharpCode.SharpZipLib.GZip.GZipInputStream(fs)

                ' Path.Combine takes only the archive's file name, so the output lands in
                ' targetDir wherever the archive sits. targetDir must already exist for
                ' File.Create to succeed.
                Dim fnOut As String = System.IO.Path.Combine(targetDir, System.IO.Path.GetFileNameWithoutExtension(gzipFileName))

                ' File.Create overwrites any existing file of that name. The file exists before
                ' any data is read, so a corrupt or truncated archive leaves a partial file
                ' behind.
                Using fsOut As System.IO.FileStream = System.IO.File.Create(fnOut)
                    ' Copies until the gzip stream ends, reusing the 4K buffer for each read.
                    ICSharpCode.SharpZipLib.Core.StreamUtils.Copy(gzipStream, fsOut, dataBuffer)
                End Using
            End Using
        End Using

    End Sub

End Module

End Namespace
