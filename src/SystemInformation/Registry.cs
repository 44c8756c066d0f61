/*
 * Shows the current-user and local-machine hives as a tree that fills itself lazily. Each node
 * keeps its open RegistryKey in Tag. A key with sub-keys gets one untagged empty child, so the
 * tree draws an expand box. Expanding a node swaps that placeholder for the real sub-keys, and
 * selecting a node lists that key's values in the right-hand view.
 */
using System.Drawing;
using System.Windows.Forms;
using Microsoft.Win32;

namespace SysInfo;

/// <summary>The Registry window: the keys as a tree, and the values of the selected key.</summary>
public class Registry : Form
{
    internal TreeView TreeView1;
    internal ListView ListView1;

    public Registry()
    {
        TreeView1 = new TreeView { Dock = DockStyle.Left, Width = 250 };
        ListView1 = new ListView { Dock = DockStyle.Fill, View = View.Details };
        ListView1.Columns.AddRange([new ColumnHeader { Text = "Name", Width = 150 }, new ColumnHeader { Text = "Value", Width = 250 }]);
        ClientSize = new Size(660, 400);
        Controls.Add(ListView1);
        Controls.Add(TreeView1);
        Text = "Registry";
        foreach (var hive in new[] { Microsoft.Win32.Registry.CurrentUser, Microsoft.Win32.Registry.LocalMachine })
        {
            TreeView1.Nodes.Add(KeyNode(hive.Name, hive));
        }
        TreeView1.BeforeExpand += (sender, e) => FillSubKeys(e.Node);
        TreeView1.AfterSelect += (sender, e) => FillValues((RegistryKey)e.Node.Tag);
    }

    /// <summary>Sub-keys are read when a node is first opened; an empty child marks that there are some.</summary>
    private static TreeNode KeyNode(string name, RegistryKey key)
    {
        var node = new TreeNode(name) { Tag = key };
        if (key.SubKeyCount > 0) node.Nodes.Add("");
        return node;
    }

    private static void FillSubKeys(TreeNode node)
    {
        // Only a node whose single child is the untagged placeholder gets filled, so expanding the
        // same node again adds nothing. A key with exactly one real sub-key also has one child,
        // but that child's Tag is set, which tells the two cases apart.
        if (node.Nodes.Count != 1 || node.Nodes[0].Tag != null) return;
        node.Nodes.Clear();
        var key = (RegistryKey)node.Tag;
        foreach (var name in key.GetSubKeyNames())
        {
            node.Nodes.Add(KeyNode(name, key.OpenSubKey(name)));
        }
    }

    private void FillValues(RegistryKey key)
    {
        ListView1.Items.Clear();
        foreach (var name in key.GetValueNames())
        {
            // A value that GetValue returns as null shows an empty second column instead of
            // throwing.
            ListView1.Items.Add(name).SubItems.Add(key.GetValue(name)?.ToString());
        }
    }
}
