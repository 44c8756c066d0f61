using System;
using System.Collections.Generic;
using System.Linq;
using System.Management;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace SysInfo;

public partial class Form1 : Form
{
    private void Form1_Load(object sender, EventArgs e)
    {
        refresh_stat();
    }

    private void Button1_Click(object sender, EventArgs e)
    {
        refresh_stat();
    }

    public void refresh_stat()
    {
        // Every list is cleared first so that Refresh replaces the data instead of appending a
        // second copy.
        ListBox1.Items.Clear();
        ListBox2.Items.Clear();
        ListBox3.Items.Clear();
        ListBox4.Items.Clear();
        ListView1.Items.Clear();
        ListView2.Items.Clear();
        cpubox.Items.Clear();
        gpubox.Items.Clear();
        ListBox1.Items.Add(SysInfo.My.MyProject.Computer.Info.OSFullName);
        ListBox1.Items.Add(b2b(SysInfo.My.MyProject.Computer.Info.TotalPhysicalMemory));
        // Uses the first drive that is ready: the label and free space of an empty removable drive
        // throw.
        ListBox1.Items.Add("Drive " + SysInfo.My.MyProject.Computer.FileSystem.Drives.First(drive => drive.IsReady).VolumeLabel + " Free Space: " +
                           b2b(SysInfo.My.MyProject.Computer.FileSystem.Drives.First(drive => drive.IsReady).TotalFreeSpace));
        foreach (var drive in SysInfo.My.MyProject.Computer.FileSystem.Drives)
        {
            // Size and label properties of a drive that is not ready throw, so those rows show
            // only the drive type.
            if (drive.IsReady)
            {
                var val = ListView1.Items.Add(drive.VolumeLabel);
                val.ImageKey = "Drive";
                // Sub-item order must match the column headers: total, free, then mount point,
                // which the item activation handler reads at index 3.
                val.SubItems.AddRange(new[]
                    { b2b(drive.TotalSize).ToString(), b2b(drive.TotalFreeSpace).ToString(), drive.Name });
            }
            else
            {
                var val = ListView1.Items.Add(drive.DriveType + " (Not Ready)");
                val.ImageKey = "Drive";
                val.SubItems.AddRange(new[] { "", "", "" });
            }
        }

        ListBox2.Items.Add("Total Physical Memory: " + b2b(SysInfo.My.MyProject.Computer.Info.TotalPhysicalMemory));
        ListBox2.Items.Add("Total Virtual Memory: " + b2b(SysInfo.My.MyProject.Computer.Info.TotalVirtualMemory));
        // Converted to string first; the late-bound comparison and division in b2b still treat it
        // as a number.
        ListBox2.Items.Add("Free Physical Memory: " + b2b(SysInfo.My.MyProject.Computer.Info.AvailablePhysicalMemory.ToString()));
        ListBox2.Items.Add("Free Virtual Memory: " + b2b(SysInfo.My.MyProject.Computer.Info.AvailableVirtualMemory.ToString()));
        ListBox3.Items.Add("OS Name: " + SysInfo.My.MyProject.Computer.Info.OSFullName);
        ListBox3.Items.Add("OS Version: " + SysInfo.My.MyProject.Computer.Info.OSVersion);
        ListBox3.Items.Add("OS Platform: " + SysInfo.My.MyProject.Computer.Info.OSPlatform);
        var array = Screen.AllScreens;
        foreach (var screen in array)
        {
            var val = ListView2.Items.Add(screen.DeviceName);
            val.ImageKey = "Drive";
            val.SubItems.AddRange(new string[]
            {
                screen.Bounds.Width + " x " + screen.Bounds.Height,
                screen.BitsPerPixel + " BPP (" + Math.Pow(2.0, screen.BitsPerPixel) + " Colors/Alpha)",
                Conversions.ToString(screen.Primary)
            });
        }

        ListBox4.Items.Add("Connected: " + SysInfo.My.MyProject.Computer.Network.IsAvailable);
        cpuInfo();
        gpuInfo();
    }

    private void Button2_Click(object sender, EventArgs e)
    {
        SysInfo.My.MyProject.Forms.TaskMgr.Show();
    }

    private void Button3_Click(object sender, EventArgs e)
    {
        SysInfo.My.MyProject.Forms.Registry.Show();
    }

    /// <summary>
    /// Picks the largest unit the value reaches, divides by it and formats to two decimals, e.g.
    /// 3221225472 reaches 1073741824, so it becomes "3.00 GB". Values under 1024 stay as " Bytes"
    /// without dividing. Comparisons go through late-bound operators, so the argument may be a
    /// number or a numeric string.
    /// </summary>
    public object b2b(object byteSize)
    {
        var obj = byteSize;
        var text = " Bytes";
        if (Operators.ConditionalCompareObjectGreaterEqual(obj, 1024, false)) text = " KB";
        if (Operators.ConditionalCompareObjectGreaterEqual(obj, 1048576, false)) text = " MB";
        if (Operators.ConditionalCompareObjectGreaterEqual(obj, 1073741824, false)) text = " GB";
        if (Operators.ConditionalCompareObjectGreaterEqual(obj, 1099511627776L, false)) text = " TB";
        var text2 = text;
        if (Operators.CompareString(text2, " KB", false) == 0)
            obj = Operators.DivideObject(obj, 1024L);
        else if (Operators.CompareString(text2, " MB", false) == 0)
            obj = Operators.DivideObject(obj, 1048576L);
        else if (Operators.CompareString(text2, " GB", false) == 0)
            obj = Operators.DivideObject(obj, 1073741824L);
        else if (Operators.CompareString(text2, " TB", false) == 0) obj = Operators.DivideObject(obj, 1099511627776L);
        obj = Strings.FormatNumber(obj, 2);
        return obj + text;
    }

    private void ListView1_SelectedIndexChanged(object sender, EventArgs e)
    {
        // Opens the Mount Point column (sub-item 3). Not-ready drives get three empty sub-items,
        // so they pass an empty path rather than failing on the index. Mono raises this event also
        // for a double-click beside the rows, with nothing selected: then there is nothing to open.
        if (ListView1.SelectedItems.Count == 0) return;
        SysInfo.My.MyProject.Forms.Explorer.open(ListView1.SelectedItems[0].SubItems[3].Text);
    }

    private void Button4_Click(object sender, EventArgs e)
    {
        SysInfo.My.MyProject.Forms.About.ShowDialog();
    }

    public void cpuInfo()
    {
        var moquery = new ObjectQuery("SELECT * FROM Win32_Processor");
        var managementObjectSearcher = new ManagementObjectSearcher(moquery);
        // This first result is never read, and the query runs a second time for the loop below.
        var managementObject = managementObjectSearcher.Get().Cast<ManagementObject>().ElementAtOrDefault(0);
        using var enumerator = managementObjectSearcher.Get().GetEnumerator();
        while (enumerator.MoveNext())
        {
            var current = enumerator.Current;
            // Each processor WMI reports adds its own block of lines, so a machine with two
            // sockets lists two blocks.
            cpubox.Items.Add(Operators.AddObject("CPU Name: ", current["Name"]));
            cpubox.Items.Add(Operators.AddObject("Caption: ", current["Caption"]));
            cpubox.Items.Add(Operators.AddObject("Manufacturer: ", current["Manufacturer"]));
            cpubox.Items.Add("Core Count: " + current["NumberOfCores"]);
            cpubox.Items.Add("Logical Processors: " + current["NumberOfLogicalProcessors"]);
            cpubox.Items.Add("Addr Bus Width: " + current["AddressWidth"]);
            cpubox.Items.Add("Data Bus Width: " + current["DataWidth"]);
        }
    }

    public void gpuInfo()
    {
        var moquery = new ObjectQuery("SELECT * FROM Win32_VideoController");
        var managementObjectSearcher = new ManagementObjectSearcher(moquery);
        var managementObject = managementObjectSearcher.Get().Cast<ManagementObject>().ElementAtOrDefault(0);
        using var enumerator = managementObjectSearcher.Get().GetEnumerator();
        while (enumerator.MoveNext())
        {
            var current = enumerator.Current;
            // A machine with several video controllers adds one block of lines for each.
            gpubox.Items.Add(Operators.AddObject("GPU Name: ", current["Name"]));
            gpubox.Items.Add(Operators.AddObject("Caption: ", current["Caption"]));
            gpubox.Items.Add(Operators.AddObject("GPU Chipset: ", current["VideoProcessor"]));
            gpubox.Items.Add("Maximum Refresh Rate: " + current["MaxRefreshRate"]);
            gpubox.Items.Add("Video Mode: " + current["VideoModeDescription"]);
        }
    }
}
