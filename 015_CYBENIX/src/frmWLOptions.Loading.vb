' Builds and localizes the watch-list options form and manages its template files. On load, the
' form fills a demo grid and its option combo boxes from the Master dictionaries. It then looks
' for the user's named template as a .WLX file, first in the fixed folder and then in the user
' folder, and decompresses it. It reads the resulting .WLT key/value XML into CurrentTemplate and
' deletes that .WLT. SaveCybenixTraderTemplate goes the other way: each built-in template is
' turned into a hashtable, written as .WLT XML, compressed, and the .WLT removed.
' WLTemplateHashToXML writes a given hashtable into the user folder under a fixed thread culture.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Xml
Imports System.IO
Imports System.Text
Imports Newtonsoft
Imports Newtonsoft.Json
Imports System.Threading
Imports Infragistics.Win

Namespace CYBENIX
Partial Public Class frmWLOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies culture resources to a control by its Name, then walks its child controls, or a
    ''' MenuStrip's items, so the whole subtree is translated from one call on the root.
    ''' </summary>
    Private Sub ApplyLocaleToControl _
    (ByVal ctl As Control,
     ByVal component_resource_manager As ComponentModel.ComponentResourceManager,
     ByVal culture_info As Globalization.CultureInfo)
        component_resource_manager.ApplyResources(ctl, ctl.Name, culture_info)

        ' Recursively translate the children.
        If TypeOf ctl Is MenuStrip Then
            Dim mnu As MenuStrip = DirectCast(ctl, MenuStrip)
            ' The loop variable is typed ToolStripMenuItem, so every top-level item of a MenuStrip
            ' must be a menu item; the For Each casts each entry.
            For Each item As ToolStripMenuItem In mnu.Items
                ApplyLocaleToToolStripItem(item, component_resource_manager, culture_info)
            Next item
        Else
            For Each child As Control In ctl.Controls
                ApplyLocaleToControl(child,
                component_resource_manager, culture_info)
            Next child
        End If

        ' The context menu is not a child control, so it is reached here by its items; separators
        ' are skipped before the late-bound handler sees them.
        For Each item As Object In MnuCopyPaste.Items
            If Not (TypeOf item Is ToolStripSeparator) Then ApplyLocaleToContextToolStripItem(item, component_resource_manager, culture_info)
        Next
    End Sub

    ''' <summary>
    ''' Translates a tool strip item and, for menu items, recurses into DropDownItems so nested
    ''' submenus of any depth get their resources.
    ''' </summary>
    Private Sub ApplyLocaleToToolStripItem _
    (ByVal item As ToolStripItem,
     ByVal component_resource_manager As ComponentModel.ComponentResourceManager,
     ByVal culture_info As Globalization.CultureInfo)
        component_resource_manager.ApplyResources(item, item.Name, culture_info)

        ' Recursively translate the children.
        If TypeOf item Is ToolStripMenuItem Then
            Dim mnu As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
            For Each child As ToolStripItem In mnu.DropDownItems
                ApplyLocaleToToolStripItem(
                child, component_resource_manager, culture_info)
            Next child
        End If

    End Sub

    ''' <summary>
    ''' Takes Object so item.Name is resolved at run time. Each call has its own Try, so a failure
    ''' on one item drops only that item's subtree while its siblings still get translated by the
    ''' caller's loop.
    ''' </summary>
    Private Sub ApplyLocaleToContextToolStripItem _
    (ByVal item As Object,
     ByVal component_resource_manager As ComponentModel.ComponentResourceManager,
     ByVal culture_info As Globalization.CultureInfo)
        Try
            component_resource_manager.ApplyResources(item, item.Name, culture_info)

            ' Recursively translate the children.
            If TypeOf item Is ToolStripMenuItem Then
                Dim mnu As ToolStripMenuItem = DirectCast(item, ToolStripMenuItem)
                For Each child As Object In mnu.DropDownItems
                    If Not (TypeOf child Is ToolStripSeparator) Then ApplyLocaleToContextToolStripItem(child, component_resource_manager, culture_info)
                Next child
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Writes Arabic header captions on band 0 and centers them. It expects PopulateDemoWL to have
    ''' built at least 19 columns (index 18) first. Column 2 is left untouched, and only columns 0,
    ''' 1 and 3 also get centered cell text.
    ''' </summary>
    Public Sub ChangeToArabic()
        WlDemoGrid.DisplayLayout.Bands(0).Columns(0).Header.Caption = "محدد الرمز"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(0).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(1).Header.Caption = "الرمز"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(1).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(3).Header.Caption = "الاسم"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(3).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(4).Header.Caption = "الاغلاق السابق"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(4).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(5).Header.Caption = "الأعلى"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(5).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(6).Header.Caption = "الأقل"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(6).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(9).Header.Caption = "العرض"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(9).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(10).Header.Caption = "حجم العرض"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(10).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(7).Header.Caption = "الطلب"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(7).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(8).Header.Caption = "حجم الطلب"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(8).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(11).Header.Caption = "السعر"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(11).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(12).Header.Caption = "التداولات"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(12).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(13).Header.Caption = "النسبة"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(13).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(14).Header.Caption = "حجم التداول"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(14).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(15).Header.Caption = "القيمة"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(15).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(16).Header.Caption = "التغيير"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(16).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(17).Header.Caption = "رمز"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(17).Header.Appearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(18).Header.Caption = "متوسط السعر"
        WlDemoGrid.DisplayLayout.Bands(0).Columns(18).Header.Appearance.TextHAlign = HAlign.Center

        WlDemoGrid.DisplayLayout.Bands(0).Columns(0).CellAppearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(1).CellAppearance.TextHAlign = HAlign.Center
        WlDemoGrid.DisplayLayout.Bands(0).Columns(3).CellAppearance.TextHAlign = HAlign.Center

    End Sub

    ''' <summary>
    ''' Order matters here. The grid must exist before the Arabic captions are set, and the combo
    ''' lists must be filled before the template is applied to the form. Each block has its own Try,
    ''' so a failure in one block does not stop the next.
    ''' </summary>
    Private Sub frmWLOptions_Load(
     ByVal sender As Object,
     ByVal e As System.EventArgs) Handles Me.Load

        Me.Icon = My.Resources.CybenixTrader_64
        ' Subscribes CheckColor to Master's colour event each time the form loads.
        AddHandler Master.TryPickedColor, AddressOf Me.CheckColor
        'Save the old style on loading that may be changed
        OldStyle = Master.UserStyle
        PopulateDemoWL()
        If Master.Lang = 1 Then
            ChangeToArabic()
        End If

        ' Raised while lists and the template are being filled; it is cleared both in the Finally
        ' and after it, and Changed is reset so loading itself counts as no edit.
        loading = True

        ' The second entry of the copy/paste context menu starts disabled.
        MnuCopyPaste.Items(1).Enabled = False

        Try

        Catch ex As Exception

        End Try


        Try

            ' Only the dictionary keys are listed; the values stay in Master and are looked up by
            ' the selected key.
            For Each str As String In Master.WLTemplateFonts.Keys
                ComboBox2.Items.Add(str)
            Next

            ' Eleven fixed choices from 6 to 24, with gaps above 12 (14, 18, 20, 24).
            ComboBox3.Items.Add(6)
            ComboBox3.Items.Add(7)
            ComboBox3.Items.Add(8)
            ComboBox3.Items.Add(9)
            ComboBox3.Items.Add(10)
            ComboBox3.Items.Add(11)
            ComboBox3.Items.Add(12)
            ComboBox3.Items.Add(14)
            ComboBox3.Items.Add(18)
            ComboBox3.Items.Add(20)
            ComboBox3.Items.Add(24)

            For Each lvl As String In Master.WLImageNames.Keys
                ComboBox6.Items.Add(lvl)
            Next
        Catch ex As Exception

        End Try

        Try

            For Each str As String In Master.WLTemplatesStyles.Keys
                ComboBox4.Items.Add(str)
            Next

        Catch ex As Exception

        End Try


        Try
            'working on setfolder
            If Not System.IO.Directory.Exists(Master.SetFolder + "/WLTemplates") Then
                System.IO.Directory.CreateDirectory(Master.SetFolder + "/WLTemplates")
            End If
            If Not System.IO.Directory.Exists(Master.SetFolder & "/WLTemplatesFixed") Then
                System.IO.Directory.CreateDirectory(Master.SetFolder & "/WLTemplatesFixed")
            End If

            Try
                Dim DirSystem As New DirectoryInfo(Master.SetFolder + "WLTemplates")
                Dim DirFiles As FileInfo() = DirSystem.GetFiles("*.WLX")
                Dim FixedDirSystem As New DirectoryInfo(Master.SetFolder + "WLTemplatesFixed")
                Dim FixedDirFiles As FileInfo() = FixedDirSystem.GetFiles("*.WLX")
                Dim DirFile As FileInfo


                ' Fixed templates are listed first, then user ones. Each name has ".WLX" stripped,
                ' so "Black.WLX" shows as "Black".
                For Each DirFile In FixedDirFiles
                    Me.ComboBox1.Items.Add(DirFile.Name.Replace(".WLX", ""))
                    ' FixedFileNames records which combo entries came from the fixed folder, keyed
                    ' and valued by the same stripped name.
                    FixedFileNames.Add(DirFile.Name.Replace(".WLX", ""), DirFile.Name.Replace(".WLX", ""))
                Next

                For Each DirFile In DirFiles
                    Me.ComboBox1.Items.Add(DirFile.Name.Replace(".WLX", ""))
                Next

                Dim DirFileTemplate As FileInfo
                Try
                    Dim IsExistDecompress As Boolean = False
                    ' With Option Compare Text the match ignores case. If WLUserTemplate is
                    ' "Classic", a file "classic.wlx" matches, and the loop variable keeps that
                    ' FileInfo after Exit For for the decompress call.
                    For Each DirFileTemplate In FixedDirSystem.GetFiles()
                        If DirFileTemplate.Name.ToUpper = (Master.WLUserTemplate & ".WLX").ToUpper Then IsExistDecompress = True : Exit For
                    Next
                    If IsExistDecompress = False Then
                        For Each DirFileTemplate In DirSystem.GetFiles()
                            If DirFileTemplate.Name.ToUpper = (Master.WLUserTemplate & ".WLX").ToUpper Then IsExistDecompress = True : Exit For
                        Next
                    End If

                    ' A found .WLX is decompressed. With no match, the Cybenix template button
                    ' handler runs instead, with Nothing for sender and args.
                    If IsExistDecompress = True Then
                        Master.WLDecompress(DirFileTemplate)
                    Else
                        BtnCybenixTemplate_Click(Nothing, Nothing)
                    End If


                    ' Reading From CybenixTrader Template
                    IsExistDecompress = False
                    ' The same two-folder, fixed-first search is repeated for the .WLT form of the
                    ' user's template name, reusing the flag and loop variable.
                    For Each DirFileTemplate In FixedDirSystem.GetFiles()
                        If DirFileTemplate.Name.ToUpper = (Master.WLUserTemplate & ".WLT").ToUpper Then IsExistDecompress = True : Exit For
                    Next
                    If IsExistDecompress = False Then
                        For Each DirFileTemplate In DirSystem.GetFiles()
                            If DirFileTemplate.Name.ToUpper = (Master.WLUserTemplate & ".WLT").ToUpper Then IsExistDecompress = True : Exit For
                        Next
                    End If

                    If IsExistDecompress = True Then

                        ' The whole file is read as one string because XMLtoHashTable takes the
                        ' XML text, not a path.
                        Dim ObjStreamReader As New System.IO.StreamReader(DirFileTemplate.FullName)
                        Dim strLine As String = ObjStreamReader.ReadToEnd()
                        ObjStreamReader.Close()
                        ' ******************* Adding If User Template *****************
                        'create hashtable from file
                        tmpHashXML = Master.XMLtoHashTable(strLine)
                        Dim CopyKey As WLTemplates = Master.HashToWLTemplate(tmpHashXML)

                        ' The hashtable is converted into a WLTemplates object that becomes the
                        ' form's working template; CopyKey is a separate conversion of the same
                        ' table.
                        CurrentTemplate = Master.HashToWLTemplate(tmpHashXML)

                        ' The menu theme is saved before ApplyToForm so the value from the file is
                        ' kept apart from later edits.
                        OldMenuTheme = CurrentTemplate.MenuTheme
                        ApplyToForm() 'To Solve Bug
                        ' The .WLT is only a transient read copy: once applied, it is deleted,
                        ' leaving the .WLX as the stored form.
                        If File.Exists(DirFileTemplate.FullName) Then
                            File.Delete(DirFileTemplate.FullName)
                        End If
                    Else
                        BtnCybenixTemplate_Click(Nothing, Nothing)
                    End If

                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try


        Catch ex As Exception

        Finally
            ' The Finally guarantees the flag drops even if the outer folder work throws.
            loading = False
        End Try

        loading = False
        Changed = False

    End Sub

    ''' <summary>
    ''' Regenerates the four built-in templates in the fixed folder. Every existing .WLX there is
    ''' deleted first, then each template is rewritten through a .WLT that is compressed and
    ''' removed. CurrentTemplate is overwritten on every pass, so it holds the Twilight clone when
    ''' this returns.
    ''' </summary>
    Public Sub SaveCybenixTraderTemplate()
        Try
            If Not System.IO.Directory.Exists(Master.SetFolder & "/WLTemplatesFixed") Then
                System.IO.Directory.CreateDirectory(Master.SetFolder & "/WLTemplatesFixed")
            End If
            Dim FixedDirSystem As New DirectoryInfo(Master.SetFolder + "WLTemplatesFixed")
            Dim FixedDirFiles As FileInfo() = FixedDirSystem.GetFiles("*.WLX")
            Dim DirFile As FileInfo

            Dim fn As String

            For Each DirFile In FixedDirFiles
                File.Delete(DirFile.FullName)
            Next
            ' These calls rebuild Master's four template objects before they are cloned below.
            Master.CreateWLClassicTemplate()
            Master.CreateWLChalkTemplate()
            Master.CreateWLBlackTemplate()
            Master.CreateWLTwiliteTemplate()

            ' Index 0..3 picks the template and its file base name, so one loop body handles the
            ' serialize, compress and delete steps for all four.
            For i As Integer = 0 To 3
                Select Case i
                    Case 0
                        CurrentTemplate = Master.WLClassicTemplate.Clone
                        fn = "Classic"
                    Case 1
                        CurrentTemplate = Master.WLChalkTemplate.Clone
                        fn = "Chalk"
                    Case 2
                        CurrentTemplate = Master.WLBlackTemplate.Clone
                        fn = "Black"
                    Case 3
                        CurrentTemplate = Master.WLTwiliteTemplate.Clone
                        fn = "Twilight"
                End Select
                ' Converts CurrentTemplate into HshWLTemplate, which the row loop below reads.
                WLTemplateToHash()

                Try

                    'create hashtables stringsbuilder
                    'get values from main hashtable and set it to new hashtable
                    'load xml file into dataset using hashtable 
                    'finally write xml file outof the dataset
                    Dim sb As StringBuilder = New StringBuilder()
                    ' StringWriter provides a string buffer for the XML to be
                    ' written to.   
                    Dim sw As StringWriter = New StringWriter(sb)
                    ' DataSet "HashToXML" with table "Item" gives XML like
                    ' <HashToXML><Item><Key>K</Key><Value>9</Value></Item></HashToXML>, one Item
                    ' per hashtable entry. This is the key/value shape the load path reads back
                    ' through XMLtoHashTable.
                    Dim ds As DataSet = New DataSet("HashToXML")
                    Dim DT As DataTable = New DataTable("Item")
                    DT.Columns.Add("Key")

                    DT.Columns.Add("Value")
                    ds.Tables.Add(DT)

                    'get the keys from the hashtable to a dataset
                    For Each Str As Object In HshWLTemplate.Keys
                        ' Values are stored as text via ToString, so type information is lost and
                        ' must be restored when the hash is converted back.
                        DT.Rows.Add(Str.ToString(), HshWLTemplate(Str).ToString())
                    Next
                    sw.Close()
                    ds.WriteXml(Master.SetFolder + "WLTemplatesFixed\" + fn + ".WLT")

                    Dim FixedDirSystemX As New DirectoryInfo(Master.SetFolder + "WLTemplatesFixed")
                    Dim fixedDirFilesX As FileInfo() = FixedDirSystemX.GetFiles("*.WLT")
                    Dim dfile As FileInfo

                    ' The written .WLT is found again by name (case-insensitive under Option
                    ' Compare Text) to get a FileInfo for WLCompress.
                    For Each dfile In fixedDirFilesX

                        If dfile.Name = fn + ".WLT" Then Exit For
                    Next
                    Master.WLCompress(dfile)

                    Try

                    Catch ex As Exception

                    End Try


                    Try
                        ' After compression the .WLT is removed. A failure here is logged, while
                        ' other failures in this pass are swallowed, and the loop goes on to the
                        ' next template.
                        If File.Exists(dfile.FullName) Then
                            File.Delete(dfile.FullName)
                        End If
                    Catch ex As Exception
                        Master.Logger("Error Saving ZagtraderTemplate File : ", Now, ex.Message + " | " + ex.StackTrace)
                    End Try


                Catch ex As Exception

                End Try


            Next
            ' The four files are now on disk: the fixed templates' table lists them, so the callers'
            ' rebuild of their template menus (their GoTo 100) finds them and ends.
            Master.ReadSystemTemplates()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Writes a hashtable as Key/Value XML into the WLTemplates user folder under FileName. It
    ''' returns True once WriteXml completes and False on any exception. The thread culture is
    ''' swapped only for the duration of the call.
    ''' </summary>
    Public Function WLTemplateHashToXML(ByVal ht As Hashtable, FileName As String) As Boolean
        ' Saved before the Try so the Finally can restore it whether the write succeeds or throws.
        Dim oldCulture As Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' The culture is assigned to the current thread and is restored before return.
            Dim mCultureInfo1 As New Globalization.CultureInfo("en-US",
                                                                    False)
            ' Clone mCultureInfo1 and assign it to the CurrentCulture 
            Dim mCultureInfo2 As Globalization.CultureInfo = DirectCast(mCultureInfo1.Clone(),
                                                                        Globalization.CultureInfo)
            ' Modify formatting options in mCultureInfo2. 
            'Define AM designator
            mCultureInfo2.DateTimeFormat.AMDesignator = "a.m."
            'Change DateSeparator
            mCultureInfo2.DateTimeFormat.DateSeparator = "/"
            'Change ShortDatePattern
            mCultureInfo2.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            'Change CurrencySymbol
            mCultureInfo2.NumberFormat.CurrencySymbol = "$"
            'Display 4 decimal places
            mCultureInfo2.NumberFormat.NumberDecimalDigits = 4
            ' Assign mCultureInfo2 to the CurrentCulture property of the
            ' current thread. 
            System.Threading.Thread.CurrentThread.CurrentCulture = mCultureInfo2
            ' Values are turned into text with ToString under this en-US based culture, so number
            ' and date text in the file does not follow the user's regional settings.
            Dim sb As StringBuilder = New StringBuilder()
            ' StringWriter provides a string buffer for the XML to be
            ' written to.   
            Dim sw As StringWriter = New StringWriter(sb)
            Dim ds As DataSet = New DataSet("HashToXML")
            Dim DT As DataTable = New DataTable("Item")
            DT.Columns.Add("Key")

            DT.Columns.Add("Value")
            ds.Tables.Add(DT)

            'get the keys from the hashtable to a dataset
            For Each Str As Object In ht.Keys
                ' Rows follow Hashtable enumeration order, which is not the insertion order, so
                ' element order in the file can differ between saves of equal data.
                DT.Rows.Add(Str.ToString(), ht(Str).ToString())
            Next
            sw.Close()
            ds.WriteXml(Master.SetFolder + "WLTemplates\" + FileName)
            Return True
        Catch ex As Exception
            Return False
        Finally
            ' Restores the caller's culture on both the success and failure paths, so later
            ' formatting on this thread is unaffected.
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCulture
        End Try
    End Function
End Class
End Namespace
