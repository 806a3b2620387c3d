// Stand-in for UltraGridLayout, UltraGridOverride, AddNewBox and GroupByBox of
// Infragistics.Win.UltraWinGrid (Infragistics4.Win.UltraWinGrid.v19.2): the layout settings of a
// grid or combo. Bands come from the bound data; a band that the designer serialized lends its
// column settings to the bound band of the same index.
using System;
using System.IO;
using System.Xml.Linq;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using Infragistics.Win.UltraWinScrollBar;

namespace Infragistics.Win.UltraWinGrid
{
    public class AddNewBox
    {
        public Appearance Appearance { get; set; }
        public Appearance ButtonAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public Color ButtonConnectorColor { get; set; }
        public UIElementButtonStyle ButtonStyle { get; set; }
        public bool Hidden { get; set; } = true;
    }

    public class GroupByBox
    {
        public Appearance Appearance { get; set; }
        public Appearance BandLabelAppearance { get; set; }
        public Appearance PromptAppearance { get; set; }
        public UIElementBorderStyle BorderStyle { get; set; }
        public UIElementBorderStyle ButtonBorderStyle { get; set; }
        /// <summary>The box shows above a grid's column headers while its view style is OutlookGroupBy, unless hidden.</summary>
        public bool Hidden { get; set; }
    }

    /// <summary>Default settings for the rows, cells and headers of a layout or band.</summary>
    public class UltraGridOverride
    {
        private Appearance Make(ref Appearance a) { return a ?? (a = Watch(new Appearance())); }
        /// <summary>A change to one of the appearances is a change of the settings.</summary>
        private Appearance Watch(Appearance a) { if (a != null) a.Changed += (s, e) => OnChanged(); return a; }
        private Appearance activeCell, activeRow, activeRowCell, cardArea, cell, cellButton, filterCell, filterClear, filterPrompt, filteredIn, filteredOut,
            groupByHeader, groupByRow, header, hotCell, hotHeader, hotRow, hotRowCell, rowAlt, row, rowSelector, selectedCell, selectedRow,
            specialSep, summaryFooter, summaryFooterCaption, summaryValue, templateAddRow;
        internal event EventHandler Changed;
        /// <summary>The bound band whose override this is: its grid shows a change at once.</summary>
        internal UltraGridBand Band;
        private void OnChanged() { Changed?.Invoke(this, EventArgs.Empty); Band?.Host?.LayoutChanged(); }

        public Appearance ActiveCellAppearance { get { return Make(ref activeCell); } set { activeCell = value; } }
        public Appearance ActiveRowAppearance { get { return Make(ref activeRow); } set { activeRow = value; } }
        public Appearance ActiveRowCellAppearance { get { return Make(ref activeRowCell); } set { activeRowCell = value; } }
        public Appearance CardAreaAppearance { get { return Make(ref cardArea); } set { cardArea = value; } }
        public Appearance CellAppearance { get { return Make(ref cell); } set { cell = Watch(value); OnChanged(); } }
        public Appearance CellButtonAppearance { get { return Make(ref cellButton); } set { cellButton = value; } }
        public Appearance FilterCellAppearance { get { return Make(ref filterCell); } set { filterCell = value; } }
        public Appearance FilterClearButtonAppearance { get { return Make(ref filterClear); } set { filterClear = value; } }
        public Appearance FilterRowPromptAppearance { get { return Make(ref filterPrompt); } set { filterPrompt = value; } }
        public Appearance FilteredInCellAppearance { get { return Make(ref filteredIn); } set { filteredIn = value; } }
        public Appearance FilteredOutCellAppearance { get { return Make(ref filteredOut); } set { filteredOut = value; } }
        public Appearance GroupByColumnHeaderAppearance { get { return Make(ref groupByHeader); } set { groupByHeader = value; } }
        public Appearance GroupByRowAppearance { get { return Make(ref groupByRow); } set { groupByRow = value; } }
        public Appearance HeaderAppearance { get { return Make(ref header); } set { header = Watch(value); OnChanged(); } }
        public Appearance HotTrackCellAppearance { get { return Make(ref hotCell); } set { hotCell = value; } }
        public Appearance HotTrackHeaderAppearance { get { return Make(ref hotHeader); } set { hotHeader = value; } }
        public Appearance HotTrackRowAppearance { get { return Make(ref hotRow); } set { hotRow = value; } }
        public Appearance HotTrackRowCellAppearance { get { return Make(ref hotRowCell); } set { hotRowCell = value; } }
        public Appearance RowAlternateAppearance { get { return Make(ref rowAlt); } set { rowAlt = Watch(value); OnChanged(); } }
        public Appearance RowAppearance { get { return Make(ref row); } set { row = Watch(value); OnChanged(); } }
        public Appearance RowSelectorAppearance { get { return Make(ref rowSelector); } set { rowSelector = value; } }
        public Appearance SelectedCellAppearance { get { return Make(ref selectedCell); } set { selectedCell = value; } }
        public Appearance SelectedRowAppearance { get { return Make(ref selectedRow); } set { selectedRow = Watch(value); OnChanged(); } }
        public Appearance SpecialRowSeparatorAppearance { get { return Make(ref specialSep); } set { specialSep = value; } }
        public Appearance SummaryFooterAppearance { get { return Make(ref summaryFooter); } set { summaryFooter = value; } }
        public Appearance SummaryFooterCaptionAppearance { get { return Make(ref summaryFooterCaption); } set { summaryFooterCaption = value; } }
        public Appearance SummaryValueAppearance { get { return Make(ref summaryValue); } set { summaryValue = value; } }
        public Appearance TemplateAddRowAppearance { get { return Make(ref templateAddRow); } set { templateAddRow = value; } }

        public void ResetActiveCellAppearance() { activeCell = null; }
        public void ResetActiveRowAppearance() { activeRow = null; }
        public void ResetHotTrackCellAppearance() { hotCell = null; }
        public void ResetHotTrackHeaderAppearance() { hotHeader = null; }
        public void ResetHotTrackRowAppearance() { hotRow = null; }
        public void ResetHotTrackRowCellAppearance() { hotRowCell = null; }
        /// <summary>
        /// This method has an empty body because no hot-track row selector appearance is held here.
        /// Infragistics clears that appearance back to its default.
        /// </summary>
        public void ResetHotTrackRowSelectorAppearance() { }
        public void ResetSelectedAppearancesEnabled() { SelectedAppearancesEnabled = DefaultableBoolean.Default; }
        public void ResetSelectedCellAppearance() { selectedCell = null; }
        public void ResetSelectedRowAppearance() { selectedRow = null; }

        public DefaultableBoolean ActiveAppearancesEnabled { get; set; }
        public DefaultableBoolean SelectedAppearancesEnabled { get; set; }
        public AllowAddNew AllowAddNew { get; set; }
        public AllowColMoving AllowColMoving { get; set; }
        public AllowColSizing AllowColSizing { get; set; }
        public AllowColSwapping AllowColSwapping { get; set; }
        public DefaultableBoolean AllowDelete { get; set; }
        public DefaultableBoolean AllowGroupBy { get; set; }
        public DefaultableBoolean AllowRowFiltering { get; set; }
        public RowLayoutSizing AllowRowLayoutCellSizing { get; set; }
        public Infragistics.Win.Layout.GridBagLayoutAllowMoving AllowRowLayoutColMoving { get; set; }
        public RowLayoutSizing AllowRowLayoutLabelSizing { get; set; }
        public AllowRowSummaries AllowRowSummaries { get; set; }
        public DefaultableBoolean AllowUpdate { get; set; }
        public UIElementBorderStyle BorderStyleCell { get; set; }
        public UIElementBorderStyle BorderStyleHeader { get; set; }
        public UIElementBorderStyle BorderStyleRow { get; set; }
        public UIElementBorderStyle BorderStyleRowSelector { get; set; }
        public UIElementButtonStyle ButtonStyle { get; set; }
        public CellClickAction CellClickAction { get; set; }
        public CellDisplayStyle CellDisplayStyle { get; set; }
        public int CellPadding { get; set; }
        public ColumnAutoSizeMode ColumnAutoSizeMode { get; set; }
        public TextOrientationInfo ColumnHeaderTextOrientation { get; set; }
        public ColumnSizingArea ColumnSizingArea { get; set; }
        public ShowExpansionIndicator ExpansionIndicator { get; set; }
        public FixedRowIndicator FixedRowIndicator { get; set; }
        public FixedRowStyle FixedRowStyle { get; set; }
        public string GroupByRowDescriptionMask { get; set; }
        public GroupByRowInitialExpansionState GroupByRowInitialExpansionState { get; set; }
        public HeaderClickAction HeaderClickAction { get; set; }
        public HeaderStyle HeaderStyle { get; set; }
        public MergedCellStyle MergedCellStyle { get; set; }
        public RowFilterAction RowFilterAction { get; set; }
        public RowFilterMode RowFilterMode { get; set; }
        public RowSelectorHeaderStyle RowSelectorHeaderStyle { get; set; }
        public int RowSelectorWidth { get; set; }
        public DefaultableBoolean RowSelectors { get; set; }
        public RowSizing RowSizing { get; set; }
        public RowSizingArea RowSizingArea { get; set; }
        public int RowSpacingBefore { get; set; }
        public SelectType SelectTypeCell { get; set; }
        public SelectType SelectTypeCol { get; set; }
        public SelectType SelectTypeGroupByRow { get; set; }
        public SelectType SelectTypeRow { get; set; }
        public SummaryDisplayAreas SummaryDisplayArea { get; set; }
        public SupportDataErrorInfo SupportDataErrorInfo { get; set; }
        public TipStyle TipStyleCell { get; set; }
        public DefaultableBoolean WrapHeaderText { get; set; }
        public FilterOperandStyle FilterOperandStyle { get; set; }
        public FilterOperatorDefaultValue FilterOperatorDefaultValue { get; set; }
        public FilterOperatorDropDownItems FilterOperatorDropDownItems { get; set; }
        public HeaderCheckBoxAlignment HeaderCheckBoxAlignment { get; set; }
        public HeaderCheckBoxVisibility HeaderCheckBoxVisibility { get; set; }
        public HeaderCheckBoxSynchronization HeaderCheckBoxSynchronization { get; set; }
        public HeaderPlacement HeaderPlacement { get; set; }
        public GroupBySummaryDisplayStyle GroupBySummaryDisplayStyle { get; set; }
        public DefaultableBoolean FilterClearButtonVisible { get; set; }
        public UIElementBorderStyle BorderStyleSummaryFooter { get; set; }
        public DefaultableBoolean SummaryFooterCaptionVisible { get; set; }
        public DefaultableBoolean GroupByColumnsHidden { get; set; }
        public int MinRowHeight { get; set; }
        public int CellSpacing { get; set; }
        public Appearance GroupBySummaryValueAppearance { get; set; } = new Appearance();
        public Infragistics.Win.Layout.GridBagLayoutAllowSpanSizing AllowRowLayoutCellSpanSizing { get; set; }
    }

    /// <summary>The value lists of a layout, by key.</summary>
    public class ValueListsCollection : IEnumerable<ValueList>
    {
        private readonly List<ValueList> lists = new List<ValueList>();
        public int Count { get { return lists.Count; } }
        public ValueList this[int index] { get { return lists[index]; } }
        public ValueList this[string key] { get { return lists.Find(l => string.Equals(l.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public bool Exists(string key) { return this[key] != null; }
        public ValueList Add(string key) { var l = new ValueList { Key = key }; lists.Add(l); return l; }
        public void Remove(string key) { lists.RemoveAll(l => string.Equals(l.Key, key, StringComparison.OrdinalIgnoreCase)); }
        public void Clear() { lists.Clear(); }
        public IEnumerator<ValueList> GetEnumerator() { return lists.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return lists.GetEnumerator(); }
    }

    public class UltraGridLayout
    {
        internal readonly IGridHost Host;
        private readonly List<UltraGridBand> serialized = new List<UltraGridBand>();
        private readonly List<UltraGridBand> bound = new List<UltraGridBand>();
        private Appearance appearance;

        internal UltraGridLayout(IGridHost host)
        {
            Host = host;
            Override = new UltraGridOverride();
            Override.Changed += (s, e) => Host?.LayoutChanged();
            AddNewBox = new AddNewBox();
            GroupByBox = new GroupByBox();
            ScrollBarLook = new ScrollBarLook();
            BandsSerializer = new BandsSerializer(serialized);
        }

        public UltraGridOverride Override { get; private set; }
        public AddNewBox AddNewBox { get; private set; }
        public GroupByBox GroupByBox { get; private set; }
        public ScrollBarLook ScrollBarLook { get; set; }
        public BandsSerializer BandsSerializer { get; private set; }
        /// <summary>The element of the whole grid, to find what lies under a point.</summary>
        public UIElement UIElement { get { var g = Host as UltraGrid; return g == null ? null : new GridUIElement(g); } }
        public Appearance Appearance
        {
            get { if (appearance == null) Appearance = new Appearance(); return appearance; }
            set { appearance = value; if (value != null) value.Changed += (s, e) => Host?.LayoutChanged(); Host?.LayoutChanged(); }
        }
        private Appearance captionAppearance;
        public Appearance CaptionAppearance { get { return captionAppearance ?? (captionAppearance = new Appearance()); } set { captionAppearance = value; } }
        private AutoFitStyle autoFitStyle;
        /// <summary>ResizeAllColumns fits the visible columns to the grid's width, each in proportion to its set width.</summary>
        public AutoFitStyle AutoFitStyle { get { return autoFitStyle; } set { autoFitStyle = value; Host?.LayoutChanged(); } }
        public UIElementBorderStyle BorderStyle { get; set; }
        public UIElementBorderStyle BorderStyleCaption { get; set; }
        public DefaultableBoolean CaptionVisible { get; set; }
        public int ColumnScrollbarSmallChange { get; set; }
        public Color DefaultSelectedBackColor { get; set; }
        public Color DefaultSelectedForeColor { get; set; }
        public int InterBandSpacing { get; set; }
        public int MaxColScrollRegions { get; set; }
        public int MaxRowScrollRegions { get; set; }
        public Color RowConnectorColor { get; set; }
        public RowConnectorStyle RowConnectorStyle { get; set; }
        public ScrollBounds ScrollBounds { get; set; }
        public ScrollStyle ScrollStyle { get; set; }
        public Scrollbars Scrollbars { get; set; }
        public Color SelectionOverlayBorderColor { get; set; }
        public TabNavigation TabNavigation { get; set; }
        public bool UseFixedHeaders { get; set; }
        public UseScrollWindow UseScrollWindow { get; set; }
        public ViewStyle ViewStyle { get; set; }
        public ViewStyleBand ViewStyleBand { get; set; }
        public LoadStyle LoadStyle { get; set; }
        /// <summary>Hide: the fields of the data source that the layout's band doesn't hold are bound hidden (default Show).</summary>
        public NewColumnLoadStyle NewColumnLoadStyle { get; set; }
        public Image FilterDropDownButtonImage { get; set; }
        public Image FilterDropDownButtonImageActive { get; set; }
        public Image FixedHeaderOffImage { get; set; }
        public Image FixedHeaderOnImage { get; set; }
        public Image FixedRowOffImage { get; set; }
        public Image FixedRowOnImage { get; set; }
        public Image SummaryButtonImage { get; set; }

        /// <summary>The bands of the bound data, or the designer's bands while nothing is bound; a disposed grid, which has let go of its data, keeps the bands it had.</summary>
        public BandsCollection Bands
        {
            get
            {
                var props = Host?.ItemProperties;
                if (props == null) return new BandsCollection(bound.Count > 0 && (Host as System.Windows.Forms.Control)?.IsDisposed == true ? bound : serialized);
                if (bound.Count == 0 || !bound[0].Matches(props))
                {
                    var filters = bound.Count > 0 ? bound[0].ColumnFilters : null;
                    bound.Clear();
                    var band = new UltraGridBand("Band 0", -1) { Layout = this };
                    if (filters != null) band.ColumnFilters = filters;
                    bound.Add(band); // before its binding: a column shown meanwhile asks for the bands being bound
                    band.BindTo(props, serialized.Count > 0 ? serialized[0] : null);
                    for (int i = 1; i < serialized.Count; i++) bound.Add(serialized[i]); // the designer's child bands
                }
                return new BandsCollection(bound);
            }
        }

        internal void ResetBands() { bound.Clear(); }

        /// <summary>
        /// Both overloads ignore their arguments and leave the sizing to the host. In Infragistics,
        /// sizeHiddenColumns, the PerformAutoSizeType and includeHeader decide which columns are
        /// sized and from which rows and header content.
        /// </summary>
        public void PerformAutoResizeColumns(bool sizeHiddenColumns, PerformAutoSizeType type) { Host?.AutoResizeColumns(); }
        public void PerformAutoResizeColumns(bool sizeHiddenColumns, PerformAutoSizeType type, bool includeHeader) { Host?.AutoResizeColumns(); }
        public ValueListsCollection ValueLists { get; } = new ValueListsCollection();

        // Save and Load keep each column's key, caption, width, visible position and hidden state, and
        // the band's sorted columns, as XML (the stand-in's own layout format).
        public void Save(Stream stream) { Save(stream, PropertyCategories.All); }
        /// <summary>
        /// The categories argument is ignored here, so every overload writes the same XML of every
        /// band. In Infragistics, Save writes the layout in a binary format limited to the chosen
        /// property categories, and only SaveAsXml writes XML.
        /// </summary>
        public void Save(Stream stream, PropertyCategories categories) { Write(stream); }
        public void Save(string fileName) { Save(fileName, PropertyCategories.All); }
        public void Save(string fileName, PropertyCategories categories) { using (var f = File.Create(fileName)) Write(f); }
        public void SaveAsXml(Stream stream) { Write(stream); }
        public void SaveAsXml(Stream stream, PropertyCategories categories) { Write(stream); }
        public void SaveAsXml(string fileName) { Save(fileName); }
        public void SaveAsXml(string fileName, PropertyCategories categories) { Save(fileName); }
        public void Load(Stream stream) { Load(stream, PropertyCategories.All); }
        /// <summary>
        /// Categories are ignored here too, and Read takes only the XML that Write produces. A
        /// layout file in the formats Infragistics itself writes is not what Read expects.
        /// </summary>
        public void Load(Stream stream, PropertyCategories categories) { Read(stream); }
        public void Load(string fileName) { Load(fileName, PropertyCategories.All); }
        public void Load(string fileName, PropertyCategories categories) { using (var f = File.OpenRead(fileName)) Read(f); }
        public void LoadFromXml(Stream stream) { Read(stream); }
        public void LoadFromXml(Stream stream, PropertyCategories categories) { Read(stream); }
        public void LoadFromXml(string fileName) { Load(fileName); }
        public void LoadFromXml(string fileName, PropertyCategories categories) { Load(fileName); }

        private void Write(Stream stream)
        {
            var doc = new XElement("Layout");
            foreach (var band in Bands)
            {
                var b = new XElement("Band", new XAttribute("Key", band.Key ?? ""));
                foreach (var c in band.Columns)
                    b.Add(new XElement("Column", new XAttribute("Key", c.Key), new XAttribute("Caption", c.Header.Caption ?? ""),
                        new XAttribute("Width", c.Width), new XAttribute("Position", ViewPosition(c)), new XAttribute("Hidden", c.Hidden)));
                foreach (var c in band.SortedColumns)
                    b.Add(new XElement("Sort", new XAttribute("Key", c.Key), new XAttribute("Descending", c.SortIndicator == SortIndicator.Descending)));
                doc.Add(b);
            }
            doc.Save(stream);
        }

        private int ViewPosition(UltraGridColumn c)
        {
            var v = Host?.View;
            return v != null && v.Columns.Contains(c.Key) ? v.Columns[c.Key].DisplayIndex : c.Header.VisiblePosition;
        }

        /// <summary>Whether a saved layout was put on the grid: its columns stand in its positions at each binding too.</summary>
        internal bool Loaded;

        /// <summary>Puts the saved column settings on the bands; a column not bound yet is kept for binding.</summary>
        private void Read(Stream stream)
        {
            var doc = XElement.Load(stream);
            var bands = Bands;
            int i = 0;
            foreach (var b in doc.Elements("Band"))
            {
                UltraGridBand band;
                if (i < bands.Count) band = bands[i];
                else { band = new UltraGridBand((string)b.Attribute("Key"), -1) { Layout = this }; serialized.Add(band); }
                i++;
                foreach (var c in b.Elements("Column"))
                {
                    string key = (string)c.Attribute("Key");
                    var col = band.Columns.Find(key) ?? band.Columns.Add(key);
                    col.Header.Caption = (string)c.Attribute("Caption");
                    int width = (int)c.Attribute("Width");
                    if (width > 0) col.Width = width;
                    col.Header.VisiblePosition = (int)c.Attribute("Position");
                    col.Hidden = (bool)c.Attribute("Hidden");
                }
                band.SortedColumns.Clear();
                foreach (var s in b.Elements("Sort"))
                {
                    var col = band.Columns.Find((string)s.Attribute("Key"));
                    if (col != null) band.SortedColumns.Add(col, (bool)s.Attribute("Descending"));
                }
            }
            Loaded = true;
            if (bands.Count > 0) bands[0].ShowPositions();
            Host?.LayoutChanged();
        }

        public void RefreshFilters() { (Host as UltraGrid)?.ApplyFilters(); }
    }

    /// <summary>How a band's rows look in card view.</summary>
    public class UltraGridCardSettings
    {
        public CardScrollbars CardScrollbars { get; set; }
        public CardStyle Style { get; set; }
        public int Width { get; set; }
        public bool ShowCaption { get; set; }
        public bool AllowSizing { get; set; }
    }

    public class BandsSerializer
    {
        private readonly List<UltraGridBand> bands;
        internal BandsSerializer(List<UltraGridBand> bands) { this.bands = bands; }
        public void Add(UltraGridBand band) { bands.Add(band); }
    }

    public class BandsCollection : IEnumerable<UltraGridBand>
    {
        private readonly List<UltraGridBand> bands;
        internal BandsCollection(List<UltraGridBand> bands) { this.bands = bands; }
        public int Count { get { return bands.Count; } }
        public UltraGridBand this[int index] { get { return bands[index]; } }
        public UltraGridBand this[string key] { get { return bands.Find(b => string.Equals(b.Key, key, StringComparison.OrdinalIgnoreCase)); } }
        public IEnumerator<UltraGridBand> GetEnumerator() { return bands.GetEnumerator(); }
        IEnumerator IEnumerable.GetEnumerator() { return bands.GetEnumerator(); }
    }
}

namespace Infragistics.Win.Layout
{
    public enum GridBagLayoutAllowMoving { Default, None, AllowAll, AllowAllExceptSpan, AllowBetweenBands }
    public enum GridBagLayoutAllowSpanSizing { Default, None, AllowAll }
}
