// Stand-in for the Telerik UI for WinForms core assembly Telerik.WinControls, which no registry serves.
// FrmNewSmallDepth (a RadForm) sets its root element's shape and auto-size mode, and inserts button
// elements into its title bar's children. An element here holds its text, enabled state and font, its
// child elements, and the click and mouse-down events that the control showing it raises.
using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls
{
    public enum RadAutoSizeMode
    {
        WrapAroundChildren
    }

    public class RadElement
    {
        private string _text = "";
        private bool _enabled = true;
        private Font _font;

        public RadElement()
        {
            Children = new RadElementCollection(this);
        }

        public RadElementCollection Children { get; }

        public string Text { get => _text; set { _text = value ?? ""; OnChanged(); } }
        public bool Enabled { get => _enabled; set { _enabled = value; OnChanged(); } }
        public Font Font { get => _font; set { _font = value; OnChanged(); } }

        public event EventHandler Click;
        public event MouseEventHandler MouseDown;

        /// <summary>Raised when the element's look or its children change, for the control that shows it.</summary>
        public event EventHandler Changed;

        protected internal void OnChanged() => Changed?.Invoke(this, EventArgs.Empty);

        public void PerformClick() => Click?.Invoke(this, EventArgs.Empty);
        public void PerformMouseDown(MouseEventArgs e) => MouseDown?.Invoke(this, e);
    }

    public class RadElementCollection : Collection<RadElement>
    {
        private readonly RadElement _owner;

        public RadElementCollection(RadElement owner) { _owner = owner; }

        protected override void InsertItem(int index, RadElement item) { base.InsertItem(index, item); _owner.OnChanged(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); _owner.OnChanged(); }
        protected override void SetItem(int index, RadElement item) { base.SetItem(index, item); _owner.OnChanged(); }
        protected override void ClearItems() { base.ClearItems(); _owner.OnChanged(); }
    }

    public class RootRadElement : RadElement
    {
        public bool ApplyShapeToControl { get; set; }
        public RadAutoSizeMode AutoSizeMode { get; set; }
    }
}
