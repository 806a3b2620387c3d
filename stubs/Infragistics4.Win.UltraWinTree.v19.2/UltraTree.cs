// Stand-in for Infragistics.Win.UltraWinTree (Infragistics4.Win.UltraWinTree.v19.2): the tree is a
// WinForms TreeView of UltraTreeNode nodes (with their DataKey and left images), whose selection
// the parts read through SelectedNodes and whose AfterSelect hands over the selected nodes.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
    public class UltraTreeNode : TreeNode
    {
        public UltraTreeNode() { }
        /// <summary>The value the node stands for.</summary>
        public object DataKey { get; set; }
        /// <summary>Images drawn left of the text; the first one is the node's icon.</summary>
        public List<object> LeftImages { get; } = new List<object>();
        public string ForceApplyResources { get; set; }
    }

    /// <summary>The selected nodes (the TreeView selects one at a time).</summary>
    public class SelectedNodesCollection : IEnumerable<UltraTreeNode>
    {
        private readonly UltraTree tree;
        internal SelectedNodesCollection(UltraTree tree) { this.tree = tree; }
        private UltraTreeNode Node { get { return tree.SelectedNode as UltraTreeNode; } }
        public int Count { get { return Node == null ? 0 : 1; } }
        public UltraTreeNode this[int index]
        {
            get
            {
                if (index != 0 || Node == null) throw new ArgumentOutOfRangeException("index");
                return Node;
            }
        }
        public void Clear() { tree.SelectedNode = null; }
        public IEnumerator<UltraTreeNode> GetEnumerator() { if (Node != null) yield return Node; }
        IEnumerator IEnumerable.GetEnumerator() { return GetEnumerator(); }
    }

    public class SelectEventArgs : EventArgs
    {
        public SelectEventArgs(SelectedNodesCollection newSelections) { NewSelections = newSelections; }
        public SelectedNodesCollection NewSelections { get; private set; }
    }
    public delegate void AfterNodeSelectEventHandler(object sender, SelectEventArgs e);

    public class ColumnSetGeneratedEventArgs : EventArgs { }
    public delegate void ColumnSetGeneratedEventHandler(object sender, ColumnSetGeneratedEventArgs e);

    public class UltraTree : TreeView, ISupportInitialize
    {
        public UltraTree()
        {
            SelectedNodes = new SelectedNodesCollection(this);
            base.AfterSelect += (s, e) => AfterSelect?.Invoke(this, new SelectEventArgs(SelectedNodes));
        }

        public new event AfterNodeSelectEventHandler AfterSelect;
        // The stand-in shows no columns, so it generates no column set.
#pragma warning disable 67
        public event ColumnSetGeneratedEventHandler ColumnSetGenerated;
#pragma warning restore 67

        public SelectedNodesCollection SelectedNodes { get; private set; }
        public Color ImageTransparentColor { get; set; }
        public Color NodeConnectorColor { get { return LineColor; } set { LineColor = value; } }

        public UltraTreeNode GetNodeFromPoint(Point point) { return GetNodeAt(point) as UltraTreeNode; }

        public void BeginInit() { BeginUpdate(); }

        /// <summary>Gives each node its first left image as icon.</summary>
        public void EndInit()
        {
            var images = new ImageList { ColorDepth = ColorDepth.Depth32Bit, TransparentColor = ImageTransparentColor };
            SetImages(Nodes, images);
            if (images.Images.Count > 0) ImageList = images;
            EndUpdate();
        }

        private static void SetImages(TreeNodeCollection nodes, ImageList images)
        {
            foreach (TreeNode n in nodes)
            {
                var u = n as UltraTreeNode;
                var image = u != null && u.LeftImages.Count > 0 ? u.LeftImages[0] as Image : null;
                if (image != null)
                {
                    images.Images.Add(image);
                    n.ImageIndex = n.SelectedImageIndex = images.Images.Count - 1;
                }
                SetImages(n.Nodes, images);
            }
        }
    }
}
