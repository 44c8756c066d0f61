/*
 * Lists every running process by name and id in a two-column view, sorted by process name. The
 * list is filled in the Load handler, which runs once per window instance just before its first
 * showing. So one instance keeps the processes as they were then.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace SysInfo;

/// <summary>The Process List window: every running process, name and id.</summary>
public class TaskMgr : Form
{
    internal ListView ListView1;

    public TaskMgr()
    {
        ListView1 = new ListView();
        ListView1.Columns.AddRange([new ColumnHeader { Text = "Name", Width = 250 }, new ColumnHeader { Text = "ID", Width = 80 }]);
        ListView1.Dock = DockStyle.Fill;
        ListView1.View = View.Details;
        ClientSize = new Size(360, 400);
        Controls.Add(ListView1);
        Text = "Process List";
        Load += TaskMgr_Load;
    }

    private void TaskMgr_Load(object sender, EventArgs e)
    {
        ListView1.Items.Clear();
        foreach (var process in Process.GetProcesses().OrderBy(process => process.ProcessName))
        {
            ListView1.Items.Add(process.ProcessName).SubItems.Add(process.Id.ToString());
        }
    }
}
