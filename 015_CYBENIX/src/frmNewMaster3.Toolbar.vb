' Builds the main form's toolbar and startup visuals on the UI thread. It hides some menu entries,
' sets English or Arabic labels, wraps several controls in ToolStripControlHost items and appends
' them to TLM1mm in a fixed order, styles two desktop alerts the same way, and sets up the MDI
' view menu. The setup steps sit in separate Try blocks that swallow errors, so a failure in one
' still lets the later ones run. The view menu is set twice in a row, and the second set of values
' is the one that stays.
Namespace CYBENIX
Partial Public Class frmNewMaster3
    Inherits System.Windows.Forms.Form

    Private Sub _Load_Part1()
        ' When called from a non-UI thread, the method reposts itself with BeginInvoke and returns
        ' at once. The real work then runs later on the UI thread, so a caller cannot assume the
        ' toolbar exists when the call returns.
        If InvokeRequired = True Then
            BeginInvoke(New Action(AddressOf _Load_Part1))
        Else
            Try
                Try
                    LiquidatePortfolioToolStripMenuItem.Visible = False
                    SepLiquidateSeparator21.Visible = False
                Catch ex As Exception
                End Try
                Try
                    tlWorkStation.Visible = False

                Catch ex As Exception

                End Try
                Try

                    AddToCustomWL.Height = 24
                    ' Lang picks the text. The Arabic branch also gives both items a 7-point Times
                    ' New Roman font, while English keeps the designer font.
                    If Lang = Charting.Language.en_US Then
                        AddToCustomWL.Text = "Add"
                        SYmbolInfo.Text = "Symbol Lookup:"


                    Else
                        AddToCustomWL.Text = "أضف"
                        AddToCustomWL.Font = New Font("Times New Roman", 7.0F, FontStyle.Regular)
                        SYmbolInfo.Text = "بحث"
                        SYmbolInfo.Font = New Font("Times New Roman", 7.0F, FontStyle.Regular)
                    End If
                    ' The click handler is attached here rather than in the designer, so the
                    ' button reacts only after this method has run.
                    AddHandler AddToCustomWL.Click, AddressOf TLAddToCustomWL_Click
                    ' A ToolStripControlHost wraps an ordinary control so it can sit inside a
                    ' ToolStrip. The hosts are stored in fields so other code can reach them.
                    MyToolStripUltraCombo = New System.Windows.Forms.ToolStripControlHost(ToolStripUltraCombo)
                    MyToolHost = New System.Windows.Forms.ToolStripControlHost(StandardItems1)
                    tlcbmkts = New System.Windows.Forms.ToolStripControlHost(cbmkts)
                    MyToolmedia = New System.Windows.Forms.ToolStripControlHost(med)

                    ' SuspendLayout and ResumeLayout group the additions into one layout pass
                    ' instead of one pass per item.
                    Me.TLM1mm.SuspendLayout()
                    Me.TLM1mm.Items.Add(ToolSip)
                    Me.TLM1mm.Items.Add(SYmbolInfo)
                    Me.TLM1mm.Items.Add(MyToolStripUltraCombo)
                    Me.TLM1mm.ResumeLayout()


                    Me.TLM1mm.SuspendLayout()
                    Me.TLM1mm.Items.Add(New System.Windows.Forms.ToolStripSeparator())
                    Me.TLM1mm.ResumeLayout()
                    Try
                        MyToolHost2 = New System.Windows.Forms.ToolStripControlHost(stand2)
                        ' The host is 60 wide and the hosted control 50, which leaves a 10-pixel
                        ' margin inside the toolbar slot.
                        MyToolHost2.Width = 60
                        stand2.Width = 50
                        Me.TLM1mm.SuspendLayout()
                        Me.TLM1mm.Items.Add(MyToolHost2)
                        Me.TLM1mm.Items.Add(New System.Windows.Forms.ToolStripSeparator())
                        Me.TLM1mm.Items.Add(Me.btnChangLang)
                        Me.TLM1mm.Items.Add(New System.Windows.Forms.ToolStripSeparator())
                        Me.TLM1mm.Items.Add(New System.Windows.Forms.ToolStripSeparator())
                        Me.TLM1mm.Items.Add(tlcbmkts)
                        Me.TLM1mm.Items.Add(New System.Windows.Forms.ToolStripSeparator())
                        Me.TLM1mm.Items.Add(MyToolHost)
                        ' Removing and then re-adding the logo and the web-app button moves them
                        ' to the end of the item list, behind everything appended above.
                        Me.TLM1mm.Items.Remove(Me.IDCLOGO)
                        Me.TLM1mm.Items.Add(Me.IDCLOGO)
                        Me.TLM1mm.Items.Remove(Me.OpenCybenixWebApp)
                        Me.TLM1mm.Items.Add(Me.OpenCybenixWebApp)
                        Me.TLM1mm.ResumeLayout()
                        stand2.UltraComboEditor1.Width = 60
                        StandardItems1.Width = 58
                        ' StandardItems1 is capped at 59 by 21, so a later resize cannot grow it
                        ' past its 58-pixel width by more than one pixel.
                        StandardItems1.MaximumSize = New System.Drawing.Size(59, 21)
                        ' The widths above change after ResumeLayout, so an explicit PerformLayout
                        ' is needed for the toolbar to use the new sizes.
                        TLM1mm.PerformLayout()

                    Catch ex As Exception

                    End Try

                Catch ex As Exception

                End Try

                Try

                    'DesktopAlert
                    Me.UltraDesktopAlert2 = New Infragistics.Win.Misc.UltraDesktopAlert(Me.components)
                    Me.UltraDesktopAlert2.UseAppStyling = False
                    ' An AlphaLevel of 255 draws the appearance fully solid, while the window
                    ' Opacity of 0.92 leaves the whole alert slightly see-through.
                    Me.UltraDesktopAlert2.Appearance.AlphaLevel = CType(255, Short)
                    Me.UltraDesktopAlert2.Opacity = 0.92F
                    Me.UltraDesktopAlert2.Appearance.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
                    Me.UltraDesktopAlert2.Appearance.ForegroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
                    Me.UltraDesktopAlert2.Appearance.BackColor = System.Drawing.Color.Black
                    Me.UltraDesktopAlert2.Appearance.BackColor2 = System.Drawing.Color.Black
                    UltraDesktopAlert2.ButtonAppearance.ForeColor = Color.Crimson
                    Me.UltraDesktopAlert2.CaptionAppearance.BackColor = System.Drawing.Color.Black
                    Me.UltraDesktopAlert2.CaptionAppearance.ForeColor = System.Drawing.Color.White
                    UltraDesktopAlert2.ButtonAppearance.BackColor = Color.DarkGray
                    Me.UltraDesktopAlert2.Style = Infragistics.Win.Misc.DesktopAlertStyle.Office2007
                    Me.UltraDesktopAlert2.TextAppearance.ForeColor = System.Drawing.Color.White
                    Me.UltraDesktopAlert2.GripAreaAppearance.BackColor = System.Drawing.Color.DarkBlue
                    Me.UltraDesktopAlert2.TreatCaptionAsLink = Infragistics.Win.DefaultableBoolean.[False]

                    'DesktopAlert
                    Me.UltraDesktopAlert1.UseAppStyling = False
                    Me.UltraDesktopAlert1.Appearance.AlphaLevel = CType(255, Short)
                    Me.UltraDesktopAlert1.Opacity = 0.92F
                    Me.UltraDesktopAlert1.Appearance.BackColorAlpha = Infragistics.Win.Alpha.UseAlphaLevel
                    Me.UltraDesktopAlert1.Appearance.ForegroundAlpha = Infragistics.Win.Alpha.UseAlphaLevel
                    Me.UltraDesktopAlert1.Appearance.BackColor = System.Drawing.Color.Black
                    Me.UltraDesktopAlert1.Appearance.BackColor2 = System.Drawing.Color.Black
                    UltraDesktopAlert1.ButtonAppearance.ForeColor = Color.Crimson
                    Me.UltraDesktopAlert1.CaptionAppearance.BackColor = System.Drawing.Color.Black
                    Me.UltraDesktopAlert1.CaptionAppearance.ForeColor = System.Drawing.Color.White
                    UltraDesktopAlert1.ButtonAppearance.BackColor = Color.DarkGray
                    Me.UltraDesktopAlert1.Style = Infragistics.Win.Misc.DesktopAlertStyle.Office2007
                    Me.UltraDesktopAlert1.TextAppearance.ForeColor = System.Drawing.Color.White
                    Me.UltraDesktopAlert1.GripAreaAppearance.BackColor = System.Drawing.Color.DarkBlue
                    Me.UltraDesktopAlert1.TreatCaptionAsLink = Infragistics.Win.DefaultableBoolean.[False]

                Catch ex As Exception

                End Try

                AppStyle = 1

                ' This first pass sets the tabbed-view label, Tag "0", and enables the tab, tile,
                ' minimize and show-all items.
                Me.UltraTabbedMdiManager1.Enabled = True
                If Lang = Charting.Language.en_US Then
                    SwitchToWindowViewToolStripMenuItem.Text = "Switch To Tabbed View"
                Else
                    SwitchToWindowViewToolStripMenuItem.Text = "تغيير إلى نمط عرض الصفحات"
                End If
                SwitchToWindowViewToolStripMenuItem.Tag = "0"
                TabbedMDIToolStripMenuItem.Enabled = True
                TileHorizantallyToolStripMenuItem.Enabled = True
                TileVirtacllyToolStripMenuItem.Enabled = True
                MinimizeAllWindowsToolStripMenuItem.Enabled = True
                ShowAllWindowsToolStripMenuItem.Enabled = True


                ' This second pass overwrites the label and Tag with "1" and disables the tab and
                ' tile items. The menu ends up offering "Switch To Window View", while the
                ' minimize and show-all items keep the enabled state from the first pass.
                Me.UltraTabbedMdiManager1.Enabled = True
                If Lang = Charting.Language.en_US Then
                    SwitchToWindowViewToolStripMenuItem.Text = "Switch To Window View"
                Else
                    SwitchToWindowViewToolStripMenuItem.Text = "تغيير إلى نمط عرض النوافذ"
                End If
                SwitchToWindowViewToolStripMenuItem.Tag = "1"
                TabbedMDIToolStripMenuItem.Enabled = False
                TileHorizantallyToolStripMenuItem.Enabled = False
                TileVirtacllyToolStripMenuItem.Enabled = False

            Catch ex As Exception
            Finally

            End Try
        End If
    End Sub
End Class
End Namespace
