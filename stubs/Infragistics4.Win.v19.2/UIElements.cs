// Stand-in for the UI element tree of Infragistics.Win (Infragistics4.Win.v19.2): an element is a
// rectangle of a control (a row, a cell, a header, a text) with its child elements; a control raises
// MouseEnterElement and MouseLeaveElement with the element under the mouse. A creation filter is
// told when an element's children are made. Also the tool tip window of Infragistics.Win.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;

namespace Infragistics.Win
{
    public class UIElement
    {
        public UIElement(UIElement parent, Rectangle rect, object context)
        {
            Parent = parent; Rect = rect; Context = context;
            ChildElements = new UIElementsCollection();
            parent?.ChildElements.Add(this);
        }

        public UIElement Parent { get; private set; }
        public Rectangle Rect { get; set; }
        public Rectangle RectInsideBorders { get { var r = Rect; r.Inflate(-1, -1); return r; } }
        public UIElementsCollection ChildElements { get; private set; }
        public object Context { get; private set; }
        public System.Windows.Forms.Control Control { get; set; }

        /// <summary>The first element under this one (depth first) of the given type, or null.</summary>
        public UIElement GetDescendant(Type type)
        {
            foreach (UIElement c in ChildElements)
            {
                if (type.IsInstanceOfType(c)) return c;
                var d = c.GetDescendant(type);
                if (d != null) return d;
            }
            return null;
        }

        /// <summary>The deepest element under a point of the control, or this one.</summary>
        public virtual UIElement ElementFromPoint(Point point)
        {
            if (!Rect.Contains(point)) return null;
            foreach (UIElement c in ChildElements) { var e = c.ElementFromPoint(point); if (e != null) return e; }
            return this;
        }

        /// <summary>The object of the given type this element or one of its parents stands for.</summary>
        public object GetContext(Type type)
        {
            for (var e = this; e != null; e = e.Parent)
                if (e.Context != null && type.IsInstanceOfType(e.Context)) return e.Context;
            return null;
        }
        /// <summary>The same, looking at the parents' objects only when asked to.</summary>
        public object GetContext(Type type, bool checkParentElementContexts)
        {
            if (checkParentElementContexts) return GetContext(type);
            return Context != null && type.IsInstanceOfType(Context) ? Context : null;
        }
    }

    /// <summary>The child elements of an element, in drawing order.</summary>
    public class UIElementsCollection : ArrayList
    {
        public new UIElement this[int index] { get { return (UIElement)base[index]; } set { base[index] = value; } }
    }

    /// <summary>An element showing an image and a text, with its image and text parts.</summary>
    public class ImageAndTextUIElement : UIElement
    {
        public ImageAndTextUIElement(UIElement parent) : base(parent, parent == null ? Rectangle.Empty : parent.Rect, null) { }

        public class ImageAndTextDependentImageUIElement : UIElement
        {
            public ImageAndTextDependentImageUIElement(UIElement parent) : base(parent, parent == null ? Rectangle.Empty : parent.Rect, null) { }
        }
        public class ImageAndTextDependentTextUIElement : TextUIElement
        {
            public ImageAndTextDependentTextUIElement(UIElement parent, string text) : base(parent, text) { }
        }
    }

    /// <summary>A clickable element (a button drawn by a control); a click calls OnClick.</summary>
    public abstract class ButtonUIElementBase : UIElement
    {
        protected ButtonUIElementBase(UIElement parent) : base(parent, parent == null ? Rectangle.Empty : parent.Rect, null) { }
        protected virtual void OnClick() { }
        /// <summary>What a mouse click on the element does.</summary>
        public void PerformClick() { OnClick(); }
    }

    /// <summary>Tells how an element's children were adjusted by a creation filter.</summary>
    public class UIElementAdjustedEventArgs : EventArgs
    {
        public UIElementAdjustedEventArgs(UIElement element) { Element = element; }
        public UIElement Element { get; private set; }
    }

    /// <summary>A property of a control's sub-object changed. It is also a
    /// System.ComponentModel.PropertyChangedEventArgs, so code under Infragistics.Win that names the
    /// property-change arguments of System.ComponentModel unqualified keeps working.</summary>
    public class PropertyChangedEventArgs : System.ComponentModel.PropertyChangedEventArgs
    {
        public PropertyChangedEventArgs(string propertyName) : base(propertyName) { }
    }

    /// <summary>A value list's items changed.</summary>
    public class ValueListChangedEventArgs : EventArgs { }
    public delegate void ValueListChangedEventHandler(object sender, ValueListChangedEventArgs e);

    public class TextUIElement : UIElement
    {
        public TextUIElement(UIElement parent, string text) : base(parent, parent == null ? Rectangle.Empty : parent.Rect, null) { Text = text; }
        public string Text { get; set; }
    }

    public class UIElementEventArgs : EventArgs
    {
        public UIElementEventArgs(UIElement element) { Element = element; }
        public UIElement Element { get; private set; }
    }
    public delegate void UIElementEventHandler(object sender, UIElementEventArgs e);

    public interface IUIElementCreationFilter
    {
        void AfterCreateChildElements(UIElement parent);
        bool BeforeCreateChildElements(UIElement parent);
    }

    /// <summary>A tool tip window over a control.</summary>
    public class ToolTip : IDisposable
    {
        private readonly System.Windows.Forms.ToolTip tip = new System.Windows.Forms.ToolTip();
        private readonly System.Windows.Forms.Control control;
        public ToolTip(System.Windows.Forms.Control control) { this.control = control; }
        public string ToolTipText { get; set; }
        public void Show(Point location) { if (control != null) { tip.ShowAlways = ShowAlways == DefaultableBoolean.True; tip.Show(ToolTipText ?? "", control, control.PointToClient(location)); } }
        public void Show() { if (control != null) { tip.ShowAlways = ShowAlways == DefaultableBoolean.True; tip.Show(ToolTipText ?? "", control); } }
        public void Hide() { if (control != null) tip.Hide(control); }
        /// <summary>For every tool tip: True shows it even when its form is not active.</summary>
        public static DefaultableBoolean ShowAlways { get; set; }
        public void Dispose() { tip.Dispose(); }
    }
}

namespace Infragistics.Win.UltraWinTabs
{
    /// <summary>The manager of a tab control's tabs, which its elements carry in their Tag.</summary>
    public class TabManager { }

    /// <summary>The close button drawn on a tab; a click closes the tab's form.</summary>
    public class TabCloseButtonUIElement : ButtonUIElementBase
    {
        public TabCloseButtonUIElement(UIElement parent) : base(parent) { }

        protected override void OnClick()
        {
            var form = GetContext(typeof(System.Windows.Forms.Form)) as System.Windows.Forms.Form;
            form?.Close();
        }
    }
}

namespace Infragistics.Win
{
    /// <summary>A key a control maps to one of its actions.</summary>
    public abstract class KeyActionMappingBase
    {
        protected KeyActionMappingBase(System.Windows.Forms.Keys keyCode, object actionCode) { KeyCode = keyCode; ActionCode = actionCode; }
        public System.Windows.Forms.Keys KeyCode { get; private set; }
        public object ActionCode { get; private set; }
    }

    /// <summary>Appearances kept by the layouts and value lists; the base of Appearance.</summary>
    public abstract class AppearanceBase
    {
        public System.Drawing.Image ImageBackground { get; set; }
        public ImageBackgroundStyle ImageBackgroundStyle { get; set; }
    }
}
