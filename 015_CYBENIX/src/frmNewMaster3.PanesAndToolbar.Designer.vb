Namespace CYBENIX
Partial Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim Appearance104 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance99 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance68 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance100 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance75 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance85 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Appearance72 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim Column1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Number")
        Dim Column2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Time")
        Dim Column3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Category")
        Dim Column4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Message")
        Dim Column5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BKColor")
        Dim UltraDataColumn2 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Chk")
        Dim UltraDataColumn5 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv#")
        Dim UltraDataColumn15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderID")
        Dim UltraDataColumn16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderExt")
        Dim UltraDataColumn17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim UltraDataColumn18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Symbol")
        Dim UltraDataColumn19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Quantity")
        Dim UltraDataColumn20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim UltraDataColumn21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Mkt")
        Dim UltraDataColumn22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign.Qty")
        Dim UltraDataColumn23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filled")
        Dim UltraDataColumn24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Remaining")
        Dim UltraDataColumn25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign")
        Dim UltraDataColumn26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktOrdID")
        Dim UltraDataColumn27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrdType")
        Dim UltraDataColumn30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cancellable")
        Dim UltraDataColumn31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Resumittable")
        Dim UltraDataColumn32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerID")
        Dim UltraDataColumn33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerSerial")
        Dim UltraDataColumn34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("EditHistory")
        Dim UltraDataColumn35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Rejected")
        Dim UltraDataColumn36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BuySell")
        Dim UltraDataColumn37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullName")
        Dim UltraDataColumn38 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubUserID")
        Dim UltraDataColumn39 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Suspendable")
        Dim UltraDataColumn40 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Custodian")
        Dim Band2 As Infragistics.Win.UltraWinDataSource.UltraDataBand = New Infragistics.Win.UltraWinDataSource.UltraDataBand("Band 1")
        Dim Column9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderExt")
        Dim Column10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Quantity")
        Dim Column11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim Column12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim Column13 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cancellable")
        Dim Column14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Resumittable")
        Dim Column15 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("EditHistory")
        Dim Column16 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Rejected")
        Dim Column17 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Suspendable")
        Dim Column18 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Filled")
        Dim Column19 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim Column20 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn1 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Chk")
        Dim Column6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim Column7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv#")
        Dim Column8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderID")
        Dim Column21 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim Column22 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Symbol")
        Dim Column23 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Mkt")
        Dim Column24 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign")
        Dim Column25 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktOrdID")
        Dim Column26 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim Column27 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrdType")
        Dim Column28 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerID")
        Dim Column29 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerSerial")
        Dim Column30 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BuySell")
        Dim Column31 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullName")
        Dim Column32 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubUserID")
        Dim Column33 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("wait")
        Dim Column34 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim Column35 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Avg")
        Dim Column36 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("qty")
        Dim Column37 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Custodian")
        Dim UltraDataColumn3 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Chk")
        Dim UltraDataColumn4 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Date")
        Dim UltraDataColumn6 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Inv#")
        Dim UltraDataColumn7 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderID")
        Dim UltraDataColumn8 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrderExt")
        Dim UltraDataColumn9 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Type")
        Dim UltraDataColumn10 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Symbol")
        Dim UltraDataColumn11 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Quantity")
        Dim UltraDataColumn12 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim UltraDataColumn14 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Mkt")
        Dim UltraDataColumn41 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Orign")
        Dim UltraDataColumn42 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktOrdID")
        Dim UltraDataColumn43 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("MktTicket")
        Dim UltraDataColumn44 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Status")
        Dim UltraDataColumn45 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OrdType")
        Dim UltraDataColumn46 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Cancellable")
        Dim UltraDataColumn47 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Resumittable")
        Dim UltraDataColumn48 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerID")
        Dim UltraDataColumn49 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("TickerSerial")
        Dim UltraDataColumn50 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("EditHistory")
        Dim UltraDataColumn51 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Rejected")
        Dim UltraDataColumn52 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("BuySell")
        Dim UltraDataColumn53 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("FullName")
        Dim UltraDataColumn54 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("SubUserID")
        Dim UltraDataColumn55 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Suspendable")
        Dim UltraDataColumn58 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("UserId")
        Dim UltraDataColumn59 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Symbol")
        Dim UltraDataColumn60 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Qty")
        Dim UltraDataColumn61 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("AvgCost")
        Dim UltraDataColumn62 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Curr")
        Dim UltraDataColumn63 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("Price")
        Dim UltraDataColumn64 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("PL")
        Dim UltraDataColumn65 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("OType")
        Dim UltraDataColumn66 As Infragistics.Win.UltraWinDataSource.UltraDataColumn = New Infragistics.Win.UltraWinDataSource.UltraDataColumn("cols")
        Dim Appearance110 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance(124919469)
        Dim DockAreaPane1 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedLeft, New System.Guid("ce215d35-dab0-40da-834d-6ca4a0857cb9"))
        Dim DockableControlPane1 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("60dc9bda-9730-4a5e-95c0-beaa22cdb5ac"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("ce215d35-dab0-40da-834d-6ca4a0857cb9"), -1)
        Dim DockableGroupPane1 As Infragistics.Win.UltraWinDock.DockableGroupPane = New Infragistics.Win.UltraWinDock.DockableGroupPane(New System.Guid("c78e4bce-436c-4c0b-a29e-c579d1383327"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("ce215d35-dab0-40da-834d-6ca4a0857cb9"), -1)
        Dim DockableControlPane2 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("0940b6d4-a5c3-4fdf-b42e-fbe3b3b7840f"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("c78e4bce-436c-4c0b-a29e-c579d1383327"), -1)
        Dim DockableControlPane3 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("d005489b-f644-4d1b-b4b7-91117210c542"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("c78e4bce-436c-4c0b-a29e-c579d1383327"), -1)
        Dim DockAreaPane2 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.DockedTop, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"))
        Dim DockableControlPane4 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("85fd13f9-695f-40b1-a044-93a8b7561e94"), New System.Guid("42eef8d6-055c-4e61-ac73-57d1381e64d0"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), 0)
        Dim DockableControlPane5 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("c74a9871-3266-48fc-b5df-41f798b767a9"), New System.Guid("19885f9a-0ff4-499b-99e8-3e8ca8027798"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), 0)
        Dim DockableControlPane6 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("52550998-85c3-4bea-aa11-a48d891cb307"), New System.Guid("7c77aef9-87d8-4d9a-a67d-b7c1f84644a2"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), 0)
        Dim DockableControlPane7 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("c243060e-6ced-4698-91ca-edaab89c1fa4"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), -1)
        Dim DockableControlPane8 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("b051f82e-b7ff-46e5-8017-b5e58bdbd481"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), -1)
        Dim DockableControlPane9 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("8df18778-8a8b-41f0-a316-5997099b31d4"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), -1)
        Dim DockableControlPane10 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("7ff0038e-4e89-4f18-aaab-2b5809ca22d5"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), -1)
        Dim DockableControlPane11 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("e99bdfd9-1e75-44bd-b2b3-13dd13208336"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), -1)
        Dim DockableControlPane12 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("1f740c02-d871-41e1-9bb1-a39adf0ca275"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), -1)
        Dim DockableControlPane13 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("e7e68593-b339-4795-9f50-87aef40679f6"), New System.Guid("00000000-0000-0000-0000-000000000000"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), -1)
        Dim DockableControlPane14 As Infragistics.Win.UltraWinDock.DockableControlPane = New Infragistics.Win.UltraWinDock.DockableControlPane(New System.Guid("ab8d0276-f494-44cf-9306-92000cb33870"), New System.Guid("11d9b813-1bcc-43a6-88e3-124d0e9bb4c8"), -1, New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6"), 0)
        Dim DockAreaPane3 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.Floating, New System.Guid("7c77aef9-87d8-4d9a-a67d-b7c1f84644a2"))
        Dim DockAreaPane4 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.Floating, New System.Guid("19885f9a-0ff4-499b-99e8-3e8ca8027798"))
        Dim DockAreaPane5 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.Floating, New System.Guid("11d9b813-1bcc-43a6-88e3-124d0e9bb4c8"))
        Dim DockAreaPane6 As Infragistics.Win.UltraWinDock.DockAreaPane = New Infragistics.Win.UltraWinDock.DockAreaPane(Infragistics.Win.UltraWinDock.DockedLocation.Floating, New System.Guid("42eef8d6-055c-4e61-ac73-57d1381e64d0"))
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewMaster3))
        Me.IGMesg.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.IGMesg.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance104.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance104.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance104.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance104.BorderColor = System.Drawing.SystemColors.Window
        Me.IGMesg.DisplayLayout.GroupByBox.Appearance = Appearance104
        Appearance99.ForeColor = System.Drawing.SystemColors.GrayText
        Me.IGMesg.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance99
        Me.IGMesg.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance68.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance68.BackColor2 = System.Drawing.SystemColors.Control
        Appearance68.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance68.ForeColor = System.Drawing.SystemColors.GrayText
        Me.IGMesg.DisplayLayout.GroupByBox.PromptAppearance = Appearance68
        Me.IGMesg.DisplayLayout.LoadStyle = Infragistics.Win.UltraWinGrid.LoadStyle.LoadOnDemand
        Me.IGMesg.DisplayLayout.MaxColScrollRegions = 1
        Me.IGMesg.DisplayLayout.MaxRowScrollRegions = 1
        Appearance100.BackColor = System.Drawing.SystemColors.Window
        Appearance100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IGMesg.DisplayLayout.Override.ActiveCellAppearance = Appearance100
        Appearance75.BackColor = System.Drawing.SystemColors.Highlight
        Appearance75.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.IGMesg.DisplayLayout.Override.ActiveRowAppearance = Appearance75
        Me.IGMesg.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[False]
        Me.IGMesg.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.IGMesg.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance42.BackColor = System.Drawing.SystemColors.Window
        Me.IGMesg.DisplayLayout.Override.CardAreaAppearance = Appearance42
        Appearance45.BorderColor = System.Drawing.Color.Silver
        Appearance45.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.IGMesg.DisplayLayout.Override.CellAppearance = Appearance45
        Me.IGMesg.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.RowSelect
        Me.IGMesg.DisplayLayout.Override.CellPadding = 0
        Appearance40.BackColor = System.Drawing.SystemColors.Control
        Appearance40.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance40.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance40.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance40.BorderColor = System.Drawing.SystemColors.Window
        Me.IGMesg.DisplayLayout.Override.GroupByRowAppearance = Appearance40
        Me.IGMesg.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortSingle
        Me.IGMesg.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance50.BackColor = System.Drawing.SystemColors.AppWorkspace
        Appearance50.BackColor2 = System.Drawing.Color.LightGray
        Appearance50.BackGradientStyle = Infragistics.Win.GradientStyle.VerticalBump
        Me.IGMesg.DisplayLayout.Override.HotTrackRowAppearance = Appearance50
        Appearance85.BackColor = System.Drawing.SystemColors.Window
        Appearance85.BorderColor = System.Drawing.Color.Silver
        Me.IGMesg.DisplayLayout.Override.RowAppearance = Appearance85
        Me.IGMesg.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Me.IGMesg.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.IGMesg.DisplayLayout.Override.SelectTypeCol = Infragistics.Win.UltraWinGrid.SelectType.None
        Me.IGMesg.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.None
        Appearance72.BackColor = System.Drawing.SystemColors.ControlLight
        Me.IGMesg.DisplayLayout.Override.TemplateAddRowAppearance = Appearance72
        Me.IGMesg.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.IGMesg.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        resources.ApplyResources(Me.IGMesg, "IGMesg")
        Me.IGMesg.Name = "IGMesg"
        Me.IGMesg.UseAppStyling = False
        Column1.DataType = GetType(Long)
        Me.DtMesges.Band.Columns.AddRange(New Object() {Column1, Column2, Column3, Column4, Column5})
        Me.TriggersCntrl1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TriggersCntrl1, "TriggersCntrl1")
        Me.TriggersCntrl1.Name = "TriggersCntrl1"
        Me.TriggersCntrl1.Tag = "Conditional Orders"
        Me.TriggALRTCntrl.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.TriggALRTCntrl, "TriggALRTCntrl")
        Me.TriggALRTCntrl.Name = "TriggALRTCntrl"
        Me.TriggALRTCntrl.Tag = "Alerts"
        resources.ApplyResources(Me.UcZmyOrders1, "UcZmyOrders1")
        Me.UcZmyOrders1.Name = "UcZmyOrders1"
        Me.DtCashNewBindingSource.DataMember = "DtCashNew"
        Me.DtCashNewBindingSource.DataSource = Me.DsObjectsBindingSource
        Me.DsObjectsBindingSource.DataSource = Me.DsObjects
        Me.DsObjectsBindingSource.Position = 0
        Me.DsObjects.DataSetName = "DsObjects"
        Me.DsObjects.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.DtPositionsBindingSource.DataMember = "DtPositions"
        Me.DtPositionsBindingSource.DataSource = Me.DsPositions
        Me.DsPositions.DataSetName = "DsPositions"
        Me.DsPositions.Locale = New System.Globalization.CultureInfo("en-US")
        Me.DsPositions.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.IndexHolder1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.IndexHolder1, "IndexHolder1")
        Me.IndexHolder1.Name = "IndexHolder1"
        Me.BindingSource1.DataSource = GetType(ZalriVio.Orders)
        Me.btnChangLang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.btnChangLang, "btnChangLang")
        Me.btnChangLang.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnChangLang.Name = "btnChangLang"
        Me.TLM1mm.GripMargin = New System.Windows.Forms.Padding(0)
        Me.TLM1mm.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TLM1mm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TLUserIDLabel, Me.TlAccountName, Me.TLAccountNo, Me.TLSearchUsers, Me.TLlblNAme, Me.Tlhead, Me.TLAccs, Me.ToolStripSeparator30, Me.TlAccValue, Me.ToolStripSeparator31, Me.tlFilter, Me.ttfilter, Me.spIn, Me.TlPopup, Me.ToolStripSeparator29, Me.IDCLOGO, Me.OpenCybenixWebApp, Me.TLNewUpgrade})
        resources.ApplyResources(Me.TLM1mm, "TLM1mm")
        Me.TLM1mm.Name = "TLM1mm"
        Me.InboxControlStyler1.SetStyleSettings(Me.TLM1mm, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[False]))
        resources.ApplyResources(Me.TLUserIDLabel, "TLUserIDLabel")
        Me.TLUserIDLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLUserIDLabel.Name = "TLUserIDLabel"
        Me.TlAccountName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TlAccountName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TlAccountName.IsLink = True
        Me.TlAccountName.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.TlAccountName.Name = "TlAccountName"
        Me.TlAccountName.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        resources.ApplyResources(Me.TlAccountName, "TlAccountName")
        Me.TLAccountNo.AcceptsReturn = True
        Me.TLAccountNo.AcceptsTab = True
        resources.ApplyResources(Me.TLAccountNo, "TLAccountNo")
        Me.TLAccountNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLAccountNo.Name = "TLAccountNo"
        Me.TLSearchUsers.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TLSearchUsers.Image = My.Resources.Resources.Search2
        resources.ApplyResources(Me.TLSearchUsers, "TLSearchUsers")
        Me.TLSearchUsers.Name = "TLSearchUsers"
        Me.TLlblNAme.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLlblNAme.Name = "TLlblNAme"
        resources.ApplyResources(Me.TLlblNAme, "TLlblNAme")
        Me.Tlhead.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tlhead.Image = My.Resources.Resources.user_wake_info_16_hot
        resources.ApplyResources(Me.Tlhead, "Tlhead")
        Me.Tlhead.Name = "Tlhead"
        Me.TLAccs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TLAccs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TLAccs.Name = "TLAccs"
        resources.ApplyResources(Me.TLAccs, "TLAccs")
        Me.ToolStripSeparator30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        resources.ApplyResources(Me.ToolStripSeparator30, "ToolStripSeparator30")
        Me.TlAccValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TlAccValue.IsLink = True
        Me.TlAccValue.Name = "TlAccValue"
        resources.ApplyResources(Me.TlAccValue, "TlAccValue")
        Me.ToolStripSeparator31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        resources.ApplyResources(Me.ToolStripSeparator31, "ToolStripSeparator31")
        resources.ApplyResources(Me.tlFilter, "tlFilter")
        Me.tlFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tlFilter.Name = "tlFilter"
        resources.ApplyResources(Me.ttfilter, "ttfilter")
        Me.ttfilter.Name = "ttfilter"
        Me.spIn.Name = "spIn"
        resources.ApplyResources(Me.spIn, "spIn")
        Me.TlPopup.BackColor = System.Drawing.Color.Transparent
        Me.TlPopup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TlPopup, "TlPopup")
        Me.TlPopup.Name = "TlPopup"
        Me.TlPopup.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.ToolStripSeparator29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        resources.ApplyResources(Me.ToolStripSeparator29, "ToolStripSeparator29")
        resources.ApplyResources(Me.IDCLOGO, "IDCLOGO")
        Me.IDCLOGO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IDCLOGO.Image = My.Resources.Resources.InteractiveData_logo_small
        Me.IDCLOGO.Name = "IDCLOGO"
        Me.OpenCybenixWebApp.Image = My.Resources.Resources.edge_261
        resources.ApplyResources(Me.OpenCybenixWebApp, "OpenCybenixWebApp")
        Me.OpenCybenixWebApp.Name = "OpenCybenixWebApp"
        Me.TLNewUpgrade.Image = My.Resources.Resources.Bell1
        resources.ApplyResources(Me.TLNewUpgrade, "TLNewUpgrade")
        Me.TLNewUpgrade.Name = "TLNewUpgrade"
        UltraDataColumn2.DataType = GetType(Boolean)
        UltraDataColumn2.DefaultValue = False
        UltraDataColumn5.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn5.DataType = GetType(Date)
        UltraDataColumn5.DefaultValue = New Date(2000, 1, 1, 0, 0, 0, 0)
        UltraDataColumn13.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn13.DataType = GetType(Integer)
        UltraDataColumn13.DefaultValue = 0
        UltraDataColumn15.DefaultValue = "0"
        UltraDataColumn16.AllowDBNull = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn16.DataType = GetType(Integer)
        UltraDataColumn16.DefaultValue = 0
        UltraDataColumn17.DefaultValue = "BUY"
        UltraDataColumn19.DataType = GetType(Integer)
        UltraDataColumn22.DataType = GetType(Double)
        UltraDataColumn23.DataType = GetType(Double)
        UltraDataColumn24.DataType = GetType(Double)
        Me.UltraDataSource1.Band.Columns.AddRange(New Object() {UltraDataColumn2, UltraDataColumn5, UltraDataColumn13, UltraDataColumn15, UltraDataColumn16, UltraDataColumn17, UltraDataColumn18, UltraDataColumn19, UltraDataColumn20, UltraDataColumn21, UltraDataColumn22, UltraDataColumn23, UltraDataColumn24, UltraDataColumn25, UltraDataColumn26, UltraDataColumn27, UltraDataColumn28, UltraDataColumn29, UltraDataColumn30, UltraDataColumn31, UltraDataColumn32, UltraDataColumn33, UltraDataColumn34, UltraDataColumn35, UltraDataColumn36, UltraDataColumn37, UltraDataColumn38, UltraDataColumn39, UltraDataColumn40})
        Column10.DataType = GetType(Integer)
        Column18.DataType = GetType(Double)
        Column19.DataType = GetType(Date)
        Band2.Columns.AddRange(New Object() {Column9, Column10, Column11, Column12, Column13, Column14, Column15, Column16, Column17, Column18, Column19, Column20})
        Me.UltraDataGrouped.Band.ChildBands.AddRange(New Object() {Band2})
        UltraDataColumn1.DataType = GetType(Boolean)
        UltraDataColumn1.DefaultValue = False
        Column6.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        Column6.DataType = GetType(Date)
        Column6.DefaultValue = New Date(2000, 1, 1, 0, 0, 0, 0)
        Column7.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        Column7.DataType = GetType(Integer)
        Column7.DefaultValue = 0
        Column8.DataType = GetType(Integer)
        Column8.DefaultValue = 0
        Column21.DefaultValue = "BUY"
        Column35.DataType = GetType(Double)
        Column36.DataType = GetType(Double)
        Me.UltraDataGrouped.Band.Columns.AddRange(New Object() {UltraDataColumn1, Column6, Column7, Column8, Column21, Column22, Column23, Column24, Column25, Column26, Column27, Column28, Column29, Column30, Column31, Column32, Column33, Column34, Column35, Column36, Column37})
        UltraDataColumn3.DataType = GetType(Boolean)
        UltraDataColumn3.DefaultValue = False
        UltraDataColumn4.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn4.DataType = GetType(Date)
        UltraDataColumn4.DefaultValue = New Date(2000, 1, 1, 0, 0, 0, 0)
        UltraDataColumn6.AllowDBNull = Infragistics.Win.DefaultableBoolean.[False]
        UltraDataColumn6.DataType = GetType(Integer)
        UltraDataColumn6.DefaultValue = 0
        UltraDataColumn7.DefaultValue = "0"
        UltraDataColumn8.AllowDBNull = Infragistics.Win.DefaultableBoolean.[True]
        UltraDataColumn8.DataType = GetType(Integer)
        UltraDataColumn8.DefaultValue = 0
        UltraDataColumn9.DefaultValue = "BUY"
        UltraDataColumn11.DataType = GetType(Integer)
        Me.UltraDataSource3.Band.Columns.AddRange(New Object() {UltraDataColumn3, UltraDataColumn4, UltraDataColumn6, UltraDataColumn7, UltraDataColumn8, UltraDataColumn9, UltraDataColumn10, UltraDataColumn11, UltraDataColumn12, UltraDataColumn14, UltraDataColumn41, UltraDataColumn42, UltraDataColumn43, UltraDataColumn44, UltraDataColumn45, UltraDataColumn46, UltraDataColumn47, UltraDataColumn48, UltraDataColumn49, UltraDataColumn50, UltraDataColumn51, UltraDataColumn52, UltraDataColumn53, UltraDataColumn54, UltraDataColumn55})
        Me.UltraDataSource2.Band.Columns.AddRange(New Object() {UltraDataColumn58, UltraDataColumn59, UltraDataColumn60, UltraDataColumn61, UltraDataColumn62, UltraDataColumn63, UltraDataColumn64, UltraDataColumn65})
        Me.UltraDataSource2.Band.Key = "Grid3"
        Me.UltraDataSource4.Band.Columns.AddRange(New Object() {UltraDataColumn66})
        Me.Grid4BindingSource.DataMember = "grid4"
        Me.Grid4BindingSource.DataSource = Me.DsDock
        Me.DsDock.DataSetName = "DsDock"
        Me.DsDock.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.UltraDockManager1.Appearances.Add(Appearance110)
        Me.UltraDockManager1.CompressUnpinnedTabs = False
        Me.UltraDockManager1.DefaultGroupSettings.TabAreaAppearance = New Infragistics.Win.LinkedAppearance(124919469)
        Me.UltraDockManager1.DefaultGroupSettings.TabLocation = Infragistics.Win.UltraWinDock.Location.Top
        Me.UltraDockManager1.DefaultGroupSettings.TabStyle = Infragistics.Win.UltraWinTabs.TabStyle.VisualStudio2005
        Me.UltraDockManager1.DefaultPaneSettings.BorderStyleCaption = Infragistics.Win.UIElementBorderStyle.Dotted
        DockAreaPane1.DockedBefore = New System.Guid("2da6141c-3233-4a87-920f-7109ebbf36a6")
        DockableControlPane1.Control = Me.WatchList1
        DockableControlPane1.FlyoutSize = New System.Drawing.Size(306, -1)
        DockableControlPane1.Key = "watchlist"
        DockableControlPane1.OriginalControlBounds = New System.Drawing.Rectangle(253, 352, 273, 88)
        DockableControlPane1.Pinned = False
        DockableControlPane1.Size = New System.Drawing.Size(100, 99)
        resources.ApplyResources(DockableControlPane1, "DockableControlPane1")
        DockableGroupPane1.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup
        DockableControlPane2.Control = Me.UltraTree1
        DockableControlPane2.FlyoutSize = New System.Drawing.Size(208, -1)
        DockableControlPane2.Key = "nav"
        DockableControlPane2.OriginalControlBounds = New System.Drawing.Rectangle(701, 307, 217, 179)
        DockableControlPane2.Pinned = False
        DockableControlPane2.Settings.AllowClose = Infragistics.Win.DefaultableBoolean.[True]
        DockableControlPane2.Settings.AllowResize = Infragistics.Win.DefaultableBoolean.[True]
        DockableControlPane2.Size = New System.Drawing.Size(100, 100)
        resources.ApplyResources(DockableControlPane2, "DockableControlPane2")
        DockableControlPane3.Control = Me.Cnbctv11
        DockableControlPane3.FlyoutSize = New System.Drawing.Size(362, -1)
        DockableControlPane3.Key = "cnbc"
        DockableControlPane3.OriginalControlBounds = New System.Drawing.Rectangle(477, 492, 297, 247)
        DockableControlPane3.Pinned = False
        DockableControlPane3.Size = New System.Drawing.Size(100, 100)
        resources.ApplyResources(DockableControlPane3, "DockableControlPane3")
        DockableGroupPane1.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane2, DockableControlPane3})
        DockableGroupPane1.SelectedTabIndex = 1
        DockableGroupPane1.Size = New System.Drawing.Size(100, 100)
        DockAreaPane1.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane1, DockableGroupPane1})
        DockAreaPane1.Size = New System.Drawing.Size(282, 631)
        DockAreaPane2.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup
        DockAreaPane2.DockedBefore = New System.Guid("7c77aef9-87d8-4d9a-a67d-b7c1f84644a2")
        DockableControlPane4.Control = Me.NewsBar1
        DockableControlPane4.Key = "news"
        DockableControlPane4.OriginalControlBounds = New System.Drawing.Rectangle(474, 463, 414, 35)
        DockableControlPane4.Size = New System.Drawing.Size(100, 28)
        resources.ApplyResources(DockableControlPane4, "DockableControlPane4")
        DockableControlPane5.Control = Me.UczPositions1
        DockableControlPane5.Key = "Panel2"
        DockableControlPane5.OriginalControlBounds = New System.Drawing.Rectangle(246, 335, 1043, 229)
        DockableControlPane5.Size = New System.Drawing.Size(100, 100)
        resources.ApplyResources(DockableControlPane5, "DockableControlPane5")
        DockableControlPane6.Control = Me.UczCashCntrl1
        DockableControlPane6.Key = "Balances"
        DockableControlPane6.OriginalControlBounds = New System.Drawing.Rectangle(176, 282, 1003, 227)
        DockableControlPane6.Size = New System.Drawing.Size(100, 100)
        resources.ApplyResources(DockableControlPane6, "DockableControlPane6")
        DockableControlPane7.Control = Me.Igroup2
        DockableControlPane7.Key = "orders1"
        DockableControlPane7.OriginalControlBounds = New System.Drawing.Rectangle(112, 175, 1311, 162)
        DockableControlPane7.Size = New System.Drawing.Size(100, 100)
        resources.ApplyResources(DockableControlPane7, "DockableControlPane7")
        DockableControlPane8.Control = Me.Positions
        DockableControlPane8.Key = "Excuations"
        DockableControlPane8.OriginalControlBounds = New System.Drawing.Rectangle(186, 305, 1311, 162)
        DockableControlPane8.Size = New System.Drawing.Size(100, 100)
        resources.ApplyResources(DockableControlPane8, "DockableControlPane8")
        DockableControlPane9.Control = Me.Igroup1
        DockableControlPane9.Key = "myorders"
        DockableControlPane9.OriginalControlBounds = New System.Drawing.Rectangle(35, 188, 1311, 162)
        DockableControlPane9.Size = New System.Drawing.Size(100, 100)
        resources.ApplyResources(DockableControlPane9, "DockableControlPane9")
        DockableControlPane10.Control = Me.NetPosGrid1
        DockableControlPane10.Key = "NetPos"
        DockableControlPane10.OriginalControlBounds = New System.Drawing.Rectangle(89, 172, 1311, 162)
        DockableControlPane10.Size = New System.Drawing.Size(100, 100)
        resources.ApplyResources(DockableControlPane10, "DockableControlPane10")
        DockableControlPane11.Control = Me.IGMesg
        DockableControlPane11.Key = "MSG"
        DockableControlPane11.OriginalControlBounds = New System.Drawing.Rectangle(-3, -33, 1311, 162)
        DockableControlPane11.Size = New System.Drawing.Size(100, 100)
        DockableControlPane12.Control = Me.TriggersCntrl1
        DockableControlPane12.Key = "Triggers"
        DockableControlPane12.OriginalControlBounds = New System.Drawing.Rectangle(2, -54, 1311, 162)
        DockableControlPane12.Size = New System.Drawing.Size(100, 100)
        DockableControlPane13.Control = Me.TriggALRTCntrl
        DockableControlPane13.Key = "alert"
        DockableControlPane13.OriginalControlBounds = New System.Drawing.Rectangle(2, -41, 1311, 162)
        DockableControlPane13.Size = New System.Drawing.Size(100, 100)
        DockableControlPane14.Control = Me.UcZmyOrders1
        DockableControlPane14.Key = "myBOrders"
        DockableControlPane14.OriginalControlBounds = New System.Drawing.Rectangle(859, 684, 756, 266)
        DockableControlPane14.Size = New System.Drawing.Size(100, 100)
        DockAreaPane2.Panes.AddRange(New Infragistics.Win.UltraWinDock.DockablePaneBase() {DockableControlPane4, DockableControlPane5, DockableControlPane6, DockableControlPane7, DockableControlPane8, DockableControlPane9, DockableControlPane10, DockableControlPane11, DockableControlPane12, DockableControlPane13, DockableControlPane14})
        DockAreaPane2.SelectedTabIndex = 6
        DockAreaPane2.Size = New System.Drawing.Size(1333, 198)
        DockAreaPane3.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup
        DockAreaPane3.DockedBefore = New System.Guid("19885f9a-0ff4-499b-99e8-3e8ca8027798")
        DockAreaPane3.FloatingLocation = New System.Drawing.Point(1464, 621)
        DockAreaPane3.Size = New System.Drawing.Size(1317, 98)
        DockAreaPane4.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup
        DockAreaPane4.DockedBefore = New System.Guid("11d9b813-1bcc-43a6-88e3-124d0e9bb4c8")
        DockAreaPane4.FloatingLocation = New System.Drawing.Point(1448, 481)
        DockAreaPane4.Size = New System.Drawing.Size(1317, 98)
        DockAreaPane5.ChildPaneStyle = Infragistics.Win.UltraWinDock.ChildPaneStyle.TabGroup
        DockAreaPane5.DockedBefore = New System.Guid("42eef8d6-055c-4e61-ac73-57d1381e64d0")
        DockAreaPane5.FloatingLocation = New System.Drawing.Point(533, 747)
        DockAreaPane5.Size = New System.Drawing.Size(1333, 98)
        DockAreaPane6.FloatingLocation = New System.Drawing.Point(1988, 755)
        DockAreaPane6.Size = New System.Drawing.Size(1333, 67)
        Me.UltraDockManager1.DockAreas.AddRange(New Infragistics.Win.UltraWinDock.DockAreaPane() {DockAreaPane1, DockAreaPane2, DockAreaPane3, DockAreaPane4, DockAreaPane5, DockAreaPane6})
        Me.UltraDockManager1.DragWindowStyle = Infragistics.Win.UltraWinDock.DragWindowStyle.Hatched
        Me.UltraDockManager1.HostControl = Me
        Me.UltraDockManager1.SettingsKey = "frmNewMaster3.UltraDockManager2"
        Me.UltraDockManager1.SplitterBarAppearance = New Infragistics.Win.LinkedAppearance(124919469)
        Me.UltraDockManager1.SplitterBarWidth = 2
        Me.UltraDockManager1.UnpinnedTabAreaAppearance = New Infragistics.Win.LinkedAppearance(124919469)
        Me.UltraDockManager1.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.UltraDockManager1.WindowStyle = CType(7, Infragistics.Win.UltraWinDock.WindowStyle)
        resources.ApplyResources(Me._frmNewMasterUnpinnedTabAreaLeft, "_frmNewMasterUnpinnedTabAreaLeft")
        Me._frmNewMasterUnpinnedTabAreaLeft.Name = "_frmNewMasterUnpinnedTabAreaLeft"
        Me._frmNewMasterUnpinnedTabAreaLeft.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me._frmNewMasterUnpinnedTabAreaLeft, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        resources.ApplyResources(Me._frmNewMasterUnpinnedTabAreaRight, "_frmNewMasterUnpinnedTabAreaRight")
        Me._frmNewMasterUnpinnedTabAreaRight.Name = "_frmNewMasterUnpinnedTabAreaRight"
        Me._frmNewMasterUnpinnedTabAreaRight.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me._frmNewMasterUnpinnedTabAreaRight, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        resources.ApplyResources(Me._frmNewMasterUnpinnedTabAreaTop, "_frmNewMasterUnpinnedTabAreaTop")
        Me._frmNewMasterUnpinnedTabAreaTop.Name = "_frmNewMasterUnpinnedTabAreaTop"
        Me._frmNewMasterUnpinnedTabAreaTop.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me._frmNewMasterUnpinnedTabAreaTop, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        resources.ApplyResources(Me._frmNewMasterUnpinnedTabAreaBottom, "_frmNewMasterUnpinnedTabAreaBottom")
        Me._frmNewMasterUnpinnedTabAreaBottom.Name = "_frmNewMasterUnpinnedTabAreaBottom"
        Me._frmNewMasterUnpinnedTabAreaBottom.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me._frmNewMasterUnpinnedTabAreaBottom, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me._frmNewMasterAutoHideControl.Controls.Add(Me.DockableWindow21)
        Me._frmNewMasterAutoHideControl.Controls.Add(Me.DockableWindow19)
        Me._frmNewMasterAutoHideControl.Controls.Add(Me.DockableWindow16)
        resources.ApplyResources(Me._frmNewMasterAutoHideControl, "_frmNewMasterAutoHideControl")
        Me._frmNewMasterAutoHideControl.Name = "_frmNewMasterAutoHideControl"
        Me._frmNewMasterAutoHideControl.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me._frmNewMasterAutoHideControl, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow21.Controls.Add(Me.WatchList1)
        resources.ApplyResources(Me.DockableWindow21, "DockableWindow21")
        Me.DockableWindow21.Name = "DockableWindow21"
        Me.DockableWindow21.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow21, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow19.Controls.Add(Me.UltraTree1)
        resources.ApplyResources(Me.DockableWindow19, "DockableWindow19")
        Me.DockableWindow19.Name = "DockableWindow19"
        Me.DockableWindow19.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow19, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow16.Controls.Add(Me.Cnbctv11)
        resources.ApplyResources(Me.DockableWindow16, "DockableWindow16")
        Me.DockableWindow16.Name = "DockableWindow16"
        Me.DockableWindow16.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow16, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow18.Controls.Add(Me.NewsBar1)
        resources.ApplyResources(Me.DockableWindow18, "DockableWindow18")
        Me.DockableWindow18.Name = "DockableWindow18"
        Me.DockableWindow18.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow18, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow13.Controls.Add(Me.UczPositions1)
        resources.ApplyResources(Me.DockableWindow13, "DockableWindow13")
        Me.DockableWindow13.Name = "DockableWindow13"
        Me.DockableWindow13.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow13, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow15.Controls.Add(Me.UczCashCntrl1)
        resources.ApplyResources(Me.DockableWindow15, "DockableWindow15")
        Me.DockableWindow15.Name = "DockableWindow15"
        Me.DockableWindow15.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow15, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow17.Controls.Add(Me.Igroup2)
        resources.ApplyResources(Me.DockableWindow17, "DockableWindow17")
        Me.DockableWindow17.Name = "DockableWindow17"
        Me.DockableWindow17.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow17, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow12.Controls.Add(Me.Positions)
        resources.ApplyResources(Me.DockableWindow12, "DockableWindow12")
        Me.DockableWindow12.Name = "DockableWindow12"
        Me.DockableWindow12.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow12, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow9.Controls.Add(Me.Igroup1)
        resources.ApplyResources(Me.DockableWindow9, "DockableWindow9")
        Me.DockableWindow9.Name = "DockableWindow9"
        Me.DockableWindow9.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow9, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow14.Controls.Add(Me.NetPosGrid1)
        resources.ApplyResources(Me.DockableWindow14, "DockableWindow14")
        Me.DockableWindow14.Name = "DockableWindow14"
        Me.DockableWindow14.Owner = Me.UltraDockManager1
        Me.InboxControlStyler1.SetStyleSettings(Me.DockableWindow14, New Infragistics.Win.AppStyling.Runtime.InboxControlStyleSettings(Infragistics.Win.DefaultableBoolean.[Default]))
        Me.DockableWindow11.Controls.Add(Me.IGMesg)
        resources.ApplyResources(Me.DockableWindow11, "DockableWindow11")
        Me.DockableWindow11.Name = "DockableWindow11"
        Me.DockableWindow11.Owner = Me.UltraDockManager1
    End Sub

End Class
End Namespace
