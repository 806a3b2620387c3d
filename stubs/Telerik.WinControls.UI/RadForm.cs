// Stand-in for the Telerik UI for WinForms assembly Telerik.WinControls.UI, which no registry serves.
// FrmNewSmallDepth derives from RadForm, names its theme, and puts RadButtonElements (By Price/By Order,
// pin, A+, A-, search) into the title bar, whose MouseDown and Click it handles and whose text, image
// and enabled state it changes. The form is a WinForms Form; its title bar's buttons show in a tool
// strip along the top of the form, each one kept in step with its element and raising its events.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Telerik.WinControls.UI
{
    public class RadButtonElement : RadElement
    {
        private Image _image;
        private bool _showBorder = true;

        public Image Image { get => _image; set { _image = value; OnChanged(); } }
        public bool ShowBorder { get => _showBorder; set { _showBorder = value; OnChanged(); } }
    }

    public class RadFormTitleBarElement : RadElement
    {
        public RadElement SystemButtons { get; } = new RadElement();
    }

    public class RadFormElement : RadElement
    {
        public RadFormTitleBarElement TitleBar { get; } = new RadFormTitleBarElement();
    }

    public class RadForm : Form, ISupportInitialize
    {
        private ToolStrip _titleStrip;

        public RadForm()
        {
            FormElement.TitleBar.SystemButtons.Changed += (s, e) => ShowTitleButtons();
            FormElement.TitleBar.Changed += (s, e) => { if (_titleStrip != null) _titleStrip.Font = FormElement.TitleBar.Font ?? Font; };
        }

        [Browsable(false)]
        public RootRadElement RootElement { get; } = new RootRadElement();

        [Browsable(false)]
        public RadFormElement FormElement { get; } = new RadFormElement();

        public string ThemeName { get; set; } = "";

        public void BeginInit() { }
        public void EndInit() { }

        private void ShowTitleButtons()
        {
            if (_titleStrip == null)
            {
                _titleStrip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden };
                Controls.Add(_titleStrip);
                _titleStrip.SendToBack(); // docked before the form's own top-docked controls
            }
            _titleStrip.Items.Clear();
            foreach (RadElement element in FormElement.TitleBar.SystemButtons.Children)
            {
                RadElement el = element;
                var item = new ToolStripButton();
                void Sync()
                {
                    item.Text = el.Text;
                    item.Enabled = el.Enabled;
                    if (el is RadButtonElement b)
                    {
                        item.Image = b.Image;
                        item.DisplayStyle = b.Image != null && el.Text.Length == 0 ? ToolStripItemDisplayStyle.Image : ToolStripItemDisplayStyle.ImageAndText;
                    }
                }
                Sync();
                el.Changed += (s, e) => Sync();
                item.Click += (s, e) => el.PerformClick();
                item.MouseDown += (s, e) => el.PerformMouseDown(e);
                _titleStrip.Items.Add(item);
            }
        }
    }
}
