// Stand-in for the editor controls of Infragistics.Win.UltraWinEditors (Infragistics4.Win.UltraWinEditors.v19.2):
// UltraTextEditor on a TextBox (Value is its text), UltraCheckEditor on a CheckBox, UltraRadioButton on a
// RadioButton, UltraPictureBox on a PictureBox, UltraDateTimeEditor on a DateTimePicker, each showing its
// Appearance; UltraControlContainerEditor holds the controls a grid cell would render and edit with.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public class UltraTextEditor : TextBox, ISupportInitialize
    {
        private readonly AppearanceHolder appearance;

        public UltraTextEditor()
        {
            appearance = new AppearanceHolder(this, SystemColors.Window, SystemColors.WindowText);
            ButtonsLeft = new EditorButtonsCollection();
            ButtonsRight = new EditorButtonsCollection();
        }

        public event EventHandler ValueChanged;
        /// <summary>The editor is in edit mode while it has the focus.</summary>
        public event EventHandler AfterEnterEditMode;
        public event EventHandler AfterExitEditMode;

        protected override void OnEnter(EventArgs e) { base.OnEnter(e); AfterEnterEditMode?.Invoke(this, EventArgs.Empty); }
        protected override void OnLeave(EventArgs e) { base.OnLeave(e); AfterExitEditMode?.Invoke(this, EventArgs.Empty); }

        /// <summary>A press whose release was already handled while the editor took the focus (a focus handler that lets
        /// messages run) leaves the mouse free, as the real editor does; else the editor would keep every later click.</summary>
        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            if (m.Msg == 0x201 && Capture && (MouseButtons & MouseButtons.Left) == 0) Capture = false; // WM_LBUTTONDOWN
        }

        public Appearance Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        /// <summary>The editor's value: its text.</summary>
        public object Value { get { return Text; } set { Text = value == null || value is DBNull ? "" : Convert.ToString(value); } }
        public bool AlwaysInEditMode { get; set; }
        public TextRenderingMode TextRenderingMode { get; set; }
        public EditorButtonsCollection ButtonsLeft { get; private set; }
        public EditorButtonsCollection ButtonsRight { get; private set; }
        public string NullText { get; set; }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public EmbeddableElementDisplayStyle DisplayStyle { get; set; }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            ValueChanged?.Invoke(this, EventArgs.Empty);
        }


        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraCheckEditor : CheckBox, ISupportInitialize
    {
        private readonly AppearanceHolder appearance;
        public UltraCheckEditor() { appearance = new AppearanceHolder(this, SystemColors.Control, SystemColors.ControlText); }
        /// <summary>The back colour the designer gives the editor.</summary>
        public Color BackColorInternal { get { return BackColor; } set { BackColor = value; } }
        public EditCheckStyle Style { get; set; }
        public UIElementButtonStyle ButtonStyle { get { return buttonStyle; } set { buttonStyle = value; Appearance2 = value == UIElementButtonStyle.Button || value == UIElementButtonStyle.Button3D; } }
        private UIElementButtonStyle buttonStyle;
        private bool Appearance2 { set { base.Appearance = value ? System.Windows.Forms.Appearance.Button : System.Windows.Forms.Appearance.Normal; } }
        public Appearance Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public EmbeddableElementDisplayStyle DisplayStyle { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraRadioButton : RadioButton, ISupportInitialize
    {
        private readonly AppearanceHolder appearance;
        public UltraRadioButton() { appearance = new AppearanceHolder(this, SystemColors.Control, SystemColors.ControlText); }
        public Appearance Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraPictureBox : PictureBox, ISupportInitialize
    {
        private readonly AppearanceHolder appearance;
        public UltraPictureBox() { appearance = new AppearanceHolder(this, SystemColors.Control, SystemColors.ControlText); SizeMode = PictureBoxSizeMode.Zoom; }
        public Appearance Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        /// <summary>The picture shown: an Image, or nothing.</summary>
        public new object Image { get { return base.Image; } set { base.Image = value as Image; } }
        public UIElementBorderStyle BorderStyle { get; set; }
        public Color BorderShadowColor { get; set; }
        public int BorderShadowDepth { get; set; }
        public Color ImageTransparentColor { get; set; }
        /// <summary>Never shows the image at its size; otherwise it is scaled to fit.</summary>
        public ScaleImage ScaleImage { get { return scale; } set { scale = value; SizeMode = value == ScaleImage.Never ? PictureBoxSizeMode.CenterImage : PictureBoxSizeMode.Zoom; } }
        private ScaleImage scale;
        public bool UseAppStyling { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class UltraDateTimeEditor : DateTimePicker, ISupportInitialize
    {
        private readonly AppearanceHolder appearance;
        public UltraDateTimeEditor() { appearance = new AppearanceHolder(this, SystemColors.Window, SystemColors.WindowText); }

        /// <summary>Raised with the element of the whole editor as the mouse enters and leaves it.</summary>
        public event UIElementEventHandler MouseEnterElement;
        public event UIElementEventHandler MouseLeaveElement;
        private UIElement Element { get { return new UIElement(null, ClientRectangle, this) { Control = this }; } }
        protected override void OnMouseEnter(EventArgs e) { base.OnMouseEnter(e); MouseEnterElement?.Invoke(this, new UIElementEventArgs(Element)); }
        protected override void OnMouseLeave(EventArgs e) { base.OnMouseLeave(e); MouseLeaveElement?.Invoke(this, new UIElementEventArgs(Element)); }
        public Appearance Appearance { get { return appearance.Value; } set { appearance.Value = value; } }
        /// <summary>The date shown; Nothing or DBNull leaves the date unchecked.</summary>
        public new object Value
        {
            get { return ShowCheckBox && !Checked ? null : (object)base.Value; }
            set
            {
                if (value == null || value is DBNull) { if (ShowCheckBox) Checked = false; return; }
                base.Value = Convert.ToDateTime(value);
                if (ShowCheckBox) Checked = true;
            }
        }
        public DateTime DateTime { get { return base.Value; } set { base.Value = value; } }
        public string FormatString { get { return CustomFormat; } set { CustomFormat = value; Format = string.IsNullOrEmpty(value) ? DateTimePickerFormat.Short : DateTimePickerFormat.Custom; } }
        public string MaskInput { get; set; }
        public bool UseAppStyling { get; set; }
        public DefaultableBoolean UseOsThemes { get; set; }
        /// <summary>Text set as a date is read through MaskInput (dd/mm/yyyy: day first, "-" or "/"), as the editor reads typed text; text it cannot read leaves the value as it is.</summary>
        public override string Text
        {
            get { return base.Text; }
            set
            {
                DateTime d;
                if (!string.IsNullOrEmpty(MaskInput) && DateTime.TryParseExact((value ?? "").Replace("-", "/"), MaskInput.Replace("mm", "MM"), System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, out d)) base.Value = d;
                else try { base.Text = value; } catch (FormatException) { }
            }
        }
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A component that lends a control to grid cells.</summary>
    public class UltraControlContainerEditor : Component, ISupportInitialize
    {
        public UltraControlContainerEditor() { }
        public UltraControlContainerEditor(IContainer container) { container?.Add(this); }
        public string Name { get; set; }
        public Control ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
