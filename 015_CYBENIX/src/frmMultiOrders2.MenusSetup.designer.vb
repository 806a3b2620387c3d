Namespace CYBENIX
Partial Class frmMultiOrders2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultiOrders2))
        Me.MenuStrip1.Size = New System.Drawing.Size(1463, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewParentOrderToolStripMenuItem, Me.ExecuteMultiChildToolStripMenuItem, Me.ModifyMultiChildToolStripMenuItem, Me.CancelMultiChildToolStripMenuItem, Me.HideMultiChildToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewParentOrderToolStripMenuItem
        '
        Me.NewParentOrderToolStripMenuItem.Name = "NewParentOrderToolStripMenuItem"
        Me.NewParentOrderToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewParentOrderToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.NewParentOrderToolStripMenuItem.Text = "New Parent Order"
        '
        'ExecuteMultiChildToolStripMenuItem
        '
        Me.ExecuteMultiChildToolStripMenuItem.Name = "ExecuteMultiChildToolStripMenuItem"
        Me.ExecuteMultiChildToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExecuteMultiChildToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ExecuteMultiChildToolStripMenuItem.Text = "Execute Multi Child"
        '
        'ModifyMultiChildToolStripMenuItem
        '
        Me.ModifyMultiChildToolStripMenuItem.Name = "ModifyMultiChildToolStripMenuItem"
        Me.ModifyMultiChildToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ModifyMultiChildToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.ModifyMultiChildToolStripMenuItem.Text = "Modify Multi Child"
        '
        'CancelMultiChildToolStripMenuItem
        '
        Me.CancelMultiChildToolStripMenuItem.Name = "CancelMultiChildToolStripMenuItem"
        Me.CancelMultiChildToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.CancelMultiChildToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.CancelMultiChildToolStripMenuItem.Text = "Cancel Multi Child"
        '
        'HideMultiChildToolStripMenuItem
        '
        Me.HideMultiChildToolStripMenuItem.Name = "HideMultiChildToolStripMenuItem"
        Me.HideMultiChildToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.HideMultiChildToolStripMenuItem.Text = "Hide Multi Child"
        Me.HideMultiChildToolStripMenuItem.Visible = False
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetAsTabToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'SetAsTabToolStripMenuItem
        '
        Me.SetAsTabToolStripMenuItem.Name = "SetAsTabToolStripMenuItem"
        Me.SetAsTabToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.SetAsTabToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.SetAsTabToolStripMenuItem.Text = "Set As Tab"
        '
        'ContextM
        '
        Me.ContextM.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextM.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OrderNumSymbolToolStripMenuItem, Me.UnlockToolStripMenuItem, Me.LockOrderToolStripMenuItem, Me.NewChildOrderToolStripMenuItem, Me.ModifyOrderToolStripMenuItem, Me.CancelOrderToolStripMenuItem, Me.ReAllocateToolStripMenuItem, Me.ExpireParentOrderToolStripMenuItem, Me.EndOfDayToolStripMenuItem, Me.HideChildOrdersToolStripMenuItem, Me.NotesToolStripMenuItem, Me.NewAlgorithmToolStripMenuItem, Me.NewMarketMakingAlgoToolStripMenuItem, Me.ForceSendToIntegrationBridgeToolStripMenuItem, Me.RejectCancelRequestToolStripMenuItem, Me.ToolStripSeparator7, Me.InvisibleToolStripMenuItem, Me.ModifyRequestToolStripMenuItem, Me.ToolStripSeparator1, Me.ParentOrderHistoryToolStripMenuItem, Me.ViewAverageCostBreakdownToolStripMenuItem, Me.ToolStripSeparator6, Me.MarketDepthToolStripMenuItem, Me.MarketDepthCompressedToolStripMenuItem, Me.ChartsToolStripMenuItem, Me.TimeAndSalesToolStripMenuItem, Me.FullQuoteToolStripMenuItem, Me.NewsBlogsToolStripMenuItem, Me.ToolStripSeparator3, Me.CopyOrderFillDetailsToolStripMenuItem, Me.ToolStripSeparator5, Me.CopyISINToolStripMenuItem, Me.CopyBBGToolStripMenuItem, Me.CopySymbolToolStripMenuItem, Me.CopyTotalQtyToolStripMenuItem, Me.CopyTargetPriceToolStripMenuItem, Me.ToolStripSeparator2, Me.ExportToExcelToolStripMenuItem, Me.ToolStripSeparator4, Me.ShowColumnChooserToolStripMenuItem})
        Me.ContextM.Name = "ContextM"
        Me.ContextM.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextM.Size = New System.Drawing.Size(249, 904)
        '
        'OrderNumSymbolToolStripMenuItem
        '
        Me.OrderNumSymbolToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.OrderNumSymbolToolStripMenuItem.Name = "OrderNumSymbolToolStripMenuItem"
        Me.OrderNumSymbolToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.OrderNumSymbolToolStripMenuItem.Text = "100 - EMAAR"
        '
        'UnlockToolStripMenuItem
        '
        Me.UnlockToolStripMenuItem.Image = CType(resources.GetObject("UnlockToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UnlockToolStripMenuItem.Name = "UnlockToolStripMenuItem"
        Me.UnlockToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.UnlockToolStripMenuItem.Text = "Unlock"
        '
        'LockOrderToolStripMenuItem
        '
        Me.LockOrderToolStripMenuItem.Image = CType(resources.GetObject("LockOrderToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LockOrderToolStripMenuItem.Name = "LockOrderToolStripMenuItem"
        Me.LockOrderToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.LockOrderToolStripMenuItem.Text = "Lock Order"
        '
        'NewChildOrderToolStripMenuItem
        '
        Me.NewChildOrderToolStripMenuItem.Image = CType(resources.GetObject("NewChildOrderToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewChildOrderToolStripMenuItem.Name = "NewChildOrderToolStripMenuItem"
        Me.NewChildOrderToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.NewChildOrderToolStripMenuItem.Text = "New Child Order(s)"
        '
        'ModifyOrderToolStripMenuItem
        '
        Me.ModifyOrderToolStripMenuItem.Image = CType(resources.GetObject("ModifyOrderToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModifyOrderToolStripMenuItem.Name = "ModifyOrderToolStripMenuItem"
        Me.ModifyOrderToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ModifyOrderToolStripMenuItem.Text = "Modify Child Order(s)"
        '
        'CancelOrderToolStripMenuItem
        '
        Me.CancelOrderToolStripMenuItem.Image = CType(resources.GetObject("CancelOrderToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CancelOrderToolStripMenuItem.Name = "CancelOrderToolStripMenuItem"
        Me.CancelOrderToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.CancelOrderToolStripMenuItem.Text = "Cancel Child Order(s)"
        '
        'ReAllocateToolStripMenuItem
        '
        Me.ReAllocateToolStripMenuItem.Image = CType(resources.GetObject("ReAllocateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReAllocateToolStripMenuItem.Name = "ReAllocateToolStripMenuItem"
        Me.ReAllocateToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ReAllocateToolStripMenuItem.Text = "Re-Allocate"
        '
        'ExpireParentOrderToolStripMenuItem
        '
        Me.ExpireParentOrderToolStripMenuItem.Image = CType(resources.GetObject("ExpireParentOrderToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExpireParentOrderToolStripMenuItem.Name = "ExpireParentOrderToolStripMenuItem"
        Me.ExpireParentOrderToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ExpireParentOrderToolStripMenuItem.Text = "Expire Parent Order"
        '
        'EndOfDayToolStripMenuItem
        '
        Me.EndOfDayToolStripMenuItem.Image = CType(resources.GetObject("EndOfDayToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EndOfDayToolStripMenuItem.Name = "EndOfDayToolStripMenuItem"
        Me.EndOfDayToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.EndOfDayToolStripMenuItem.Text = "Cancel/End Parent Order"
        '
        'HideChildOrdersToolStripMenuItem
        '
        Me.HideChildOrdersToolStripMenuItem.Name = "HideChildOrdersToolStripMenuItem"
        Me.HideChildOrdersToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.HideChildOrdersToolStripMenuItem.Text = "Hide Child Orders"
        '
        'NotesToolStripMenuItem
        '
        Me.NotesToolStripMenuItem.Image = CType(resources.GetObject("NotesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NotesToolStripMenuItem.Name = "NotesToolStripMenuItem"
        Me.NotesToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.NotesToolStripMenuItem.Text = "Notes"
        '
        'NewAlgorithmToolStripMenuItem
        '
        Me.NewAlgorithmToolStripMenuItem.Image = CType(resources.GetObject("NewAlgorithmToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewAlgorithmToolStripMenuItem.Name = "NewAlgorithmToolStripMenuItem"
        Me.NewAlgorithmToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.NewAlgorithmToolStripMenuItem.Text = "New Algorithm     ( A )"
        '
        'NewMarketMakingAlgoToolStripMenuItem
        '
        Me.NewMarketMakingAlgoToolStripMenuItem.Name = "NewMarketMakingAlgoToolStripMenuItem"
        Me.NewMarketMakingAlgoToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.NewMarketMakingAlgoToolStripMenuItem.Text = "New Market Making Algo"
        '
        'ForceSendToIntegrationBridgeToolStripMenuItem
        '
        Me.ForceSendToIntegrationBridgeToolStripMenuItem.Image = CType(resources.GetObject("ForceSendToIntegrationBridgeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ForceSendToIntegrationBridgeToolStripMenuItem.Name = "ForceSendToIntegrationBridgeToolStripMenuItem"
        Me.ForceSendToIntegrationBridgeToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ForceSendToIntegrationBridgeToolStripMenuItem.Text = "Force Send to Integration Bridge"
        '
        'RejectCancelRequestToolStripMenuItem
        '
        Me.RejectCancelRequestToolStripMenuItem.Image = CType(resources.GetObject("RejectCancelRequestToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RejectCancelRequestToolStripMenuItem.Name = "RejectCancelRequestToolStripMenuItem"
        Me.RejectCancelRequestToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.RejectCancelRequestToolStripMenuItem.Text = "Reject Cancel Request"
        Me.RejectCancelRequestToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(245, 6)
        '
        'InvisibleToolStripMenuItem
        '
        Me.InvisibleToolStripMenuItem.Image = My.Resources.Resources.hide
        Me.InvisibleToolStripMenuItem.Name = "InvisibleToolStripMenuItem"
        Me.InvisibleToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.InvisibleToolStripMenuItem.Text = "Hide Parent Order"
        '
        'ModifyRequestToolStripMenuItem
        '
        Me.ModifyRequestToolStripMenuItem.Image = My.Resources.Resources.exchange_Modify
        Me.ModifyRequestToolStripMenuItem.Name = "ModifyRequestToolStripMenuItem"
        Me.ModifyRequestToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ModifyRequestToolStripMenuItem.Text = "Modify Request"
        Me.ModifyRequestToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(245, 6)
        '
        'ParentOrderHistoryToolStripMenuItem
        '
        Me.ParentOrderHistoryToolStripMenuItem.Image = My.Resources.Resources.History
        Me.ParentOrderHistoryToolStripMenuItem.Name = "ParentOrderHistoryToolStripMenuItem"
        Me.ParentOrderHistoryToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ParentOrderHistoryToolStripMenuItem.Text = "Parent Order History"
        '
        'ViewAverageCostBreakdownToolStripMenuItem
        '
        Me.ViewAverageCostBreakdownToolStripMenuItem.Name = "ViewAverageCostBreakdownToolStripMenuItem"
        Me.ViewAverageCostBreakdownToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ViewAverageCostBreakdownToolStripMenuItem.Text = "View Average Cost Breakdown"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(245, 6)
        '
        'MarketDepthToolStripMenuItem
        '
        Me.MarketDepthToolStripMenuItem.Name = "MarketDepthToolStripMenuItem"
        Me.MarketDepthToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.MarketDepthToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.MarketDepthToolStripMenuItem.Text = "Market Depth (Level II)"
        '
        'MarketDepthCompressedToolStripMenuItem
        '
        Me.MarketDepthCompressedToolStripMenuItem.Name = "MarketDepthCompressedToolStripMenuItem"
        Me.MarketDepthCompressedToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.MarketDepthCompressedToolStripMenuItem.Text = "Market Depth (Compressed)"
        '
        'ChartsToolStripMenuItem
        '
        Me.ChartsToolStripMenuItem.Name = "ChartsToolStripMenuItem"
        Me.ChartsToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ChartsToolStripMenuItem.Text = "Charts"
        '
        'TimeAndSalesToolStripMenuItem
        '
        Me.TimeAndSalesToolStripMenuItem.Name = "TimeAndSalesToolStripMenuItem"
        Me.TimeAndSalesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.TimeAndSalesToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.TimeAndSalesToolStripMenuItem.Text = "Time And Sales"
        '
        'FullQuoteToolStripMenuItem
        '
        Me.FullQuoteToolStripMenuItem.Name = "FullQuoteToolStripMenuItem"
        Me.FullQuoteToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.FullQuoteToolStripMenuItem.Text = "Full Quote"
        '
        'NewsBlogsToolStripMenuItem
        '
        Me.NewsBlogsToolStripMenuItem.Name = "NewsBlogsToolStripMenuItem"
        Me.NewsBlogsToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.NewsBlogsToolStripMenuItem.Text = "News / Blogs"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(245, 6)
        '
        'CopyOrderFillDetailsToolStripMenuItem
        '
        Me.CopyOrderFillDetailsToolStripMenuItem.Image = CType(resources.GetObject("CopyOrderFillDetailsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyOrderFillDetailsToolStripMenuItem.Name = "CopyOrderFillDetailsToolStripMenuItem"
        Me.CopyOrderFillDetailsToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.CopyOrderFillDetailsToolStripMenuItem.Text = "Copy Order Fill Details"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(245, 6)
        '
        'CopyISINToolStripMenuItem
        '
        Me.CopyISINToolStripMenuItem.Image = CType(resources.GetObject("CopyISINToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyISINToolStripMenuItem.Name = "CopyISINToolStripMenuItem"
        Me.CopyISINToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.CopyISINToolStripMenuItem.Text = "Copy ISIN"
        '
        'CopyBBGToolStripMenuItem
        '
        Me.CopyBBGToolStripMenuItem.Image = CType(resources.GetObject("CopyBBGToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyBBGToolStripMenuItem.Name = "CopyBBGToolStripMenuItem"
        Me.CopyBBGToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.CopyBBGToolStripMenuItem.Text = "Copy BBG"
        '
        'CopySymbolToolStripMenuItem
        '
        Me.CopySymbolToolStripMenuItem.Image = CType(resources.GetObject("CopySymbolToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopySymbolToolStripMenuItem.Name = "CopySymbolToolStripMenuItem"
        Me.CopySymbolToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.CopySymbolToolStripMenuItem.Text = "Copy Symbol"
        '
        'CopyTotalQtyToolStripMenuItem
        '
        Me.CopyTotalQtyToolStripMenuItem.Image = CType(resources.GetObject("CopyTotalQtyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyTotalQtyToolStripMenuItem.Name = "CopyTotalQtyToolStripMenuItem"
        Me.CopyTotalQtyToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.CopyTotalQtyToolStripMenuItem.Text = "Copy Total Qty"
        '
        'CopyTargetPriceToolStripMenuItem
        '
        Me.CopyTargetPriceToolStripMenuItem.Image = CType(resources.GetObject("CopyTargetPriceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyTargetPriceToolStripMenuItem.Name = "CopyTargetPriceToolStripMenuItem"
        Me.CopyTargetPriceToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.CopyTargetPriceToolStripMenuItem.Text = "Copy Target Price"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(245, 6)
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Image = CType(resources.GetObject("ExportToExcelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ExportToExcelToolStripMenuItem.Text = "Export To Excel"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(245, 6)
        '
        'ShowColumnChooserToolStripMenuItem
        '
        Me.ShowColumnChooserToolStripMenuItem.Name = "ShowColumnChooserToolStripMenuItem"
        Me.ShowColumnChooserToolStripMenuItem.Size = New System.Drawing.Size(248, 26)
        Me.ShowColumnChooserToolStripMenuItem.Text = "Show Column Chooser"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Excel Workbook (*.xls)|*.xls|All Files (*.*)|*.*"
        '
        'UltraPopupControlContainer1
        '
        Me.UltraPopupControlContainer1.PopupControl = Me.pnlModReq
        '
        'MultiOrdersBindingSource
        '
        Me.MultiOrdersBindingSource.DataSource = GetType(CYBENIX.MultiOrders)
        '
        'IgroupMultiOrderPage
        '
        Me.IgroupMultiOrderPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IgroupMultiOrderPage.Location = New System.Drawing.Point(0, 0)
        Me.IgroupMultiOrderPage.Margin = New System.Windows.Forms.Padding(4)
        Me.IgroupMultiOrderPage.Name = "IgroupMultiOrderPage"
        Me.IgroupMultiOrderPage.Size = New System.Drawing.Size(1463, 183)
        Me.IgroupMultiOrderPage.TabIndex = 0
        '
        'frmMultiOrders2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1469, 628)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMultiOrders2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Multi Clients Orders (Pre Allocated)"
        CType(Me.iGridMultiOrders2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.PnlRejectOrCancelParent.ClientArea.ResumeLayout(False)
        Me.PnlRejectOrCancelParent.ClientArea.PerformLayout()
        Me.PnlRejectOrCancelParent.ResumeLayout(False)
        CType(Me.txtRejectOrderReason, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlCancelReject.ClientArea.ResumeLayout(False)
        Me.PnlCancelReject.ResumeLayout(False)
        Me.pnlModReq.ClientArea.ResumeLayout(False)
        Me.pnlModReq.ClientArea.PerformLayout()
        Me.pnlModReq.ResumeLayout(False)
        CType(Me.txtOtherRejectionReason, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNewQty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNewPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.BtnTabLockedByMe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnTabCustom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnTabCancelled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnTabPF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnTabExecuted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnTabOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnTabUnlocked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BtnTabAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UltraExpandableGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraExpandableGroupBox1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.ResumeLayout(False)
        Me.UltraExpandableGroupBoxPanel1.PerformLayout()
        CType(Me.CboLockedBy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.ChkSortChilds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkExpired, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkSentToOtherSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoSortFirst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBuy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUnLocked, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCancelled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkLockedByOthers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExecuted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCXLReq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkLockedByMe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkpFilled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtChildID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBSecurityType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClientRef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBBG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParentID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtISIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbSymbols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextM.ResumeLayout(False)
        CType(Me.MultiOrdersBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
