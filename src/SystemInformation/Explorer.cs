using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace SysInfo;

/// <summary>The file view: the folders and files at one path.</summary>
public class Explorer : Form
{
    internal ListView ListView1;

    public Explorer()
    {
        ListView1 = new ListView { Dock = DockStyle.Fill, View = View.List };
        ClientSize = new Size(500, 400);
        Controls.Add(ListView1);
    }

    /// <summary>Shows the window listing path; a path that is no folder, such as the empty one of a
    /// drive that is not ready, lists nothing.</summary>
    public void open(string path)
    {
        Text = path;
        ListView1.Items.Clear();
        if (Directory.Exists(path))
        {
            foreach (var entry in Directory.GetFileSystemEntries(path))
            {
                ListView1.Items.Add(Path.GetFileName(entry));
            }
        }
        Show();
    }
}
