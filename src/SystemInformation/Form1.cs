/*
 * Fills a tabbed system-information window from the VisualBasic My.Computer info, the file system,
 * Screen and WMI. refresh_stat clears the eight lists and then refills them, and it runs both on
 * form load and when the Refresh button is clicked; the designer partial's property setters attach
 * those handlers. Byte counts pass through b2b, which picks a binary unit and formats the result
 * to two decimals. Other buttons open separate forms.
 */
using System;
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
        // Clearing every list first keeps a second run from the Refresh button from adding a
        // duplicate of each entry.
        ListBox1.Items.Clear();
        ListBox2.Items.Clear();
        ListBox3.Items.Clear();
        ListBox4.Items.Clear();
        ListView1.Items.Clear();
        ListView2.Items.Clear();
        cpubox.Items.Clear();
        gpubox.Items.Clear();
        ListBox1.Items.Add(My.MyProject.Computer.Info.OSFullName);
        ListBox1.Items.Add(b2b(My.MyProject.Computer.Info.TotalPhysicalMemory));
        // Uses the first drive that is ready: the label and free space of an empty removable drive
        // throw.
        ListBox1.Items.Add("Drive " + My.MyProject.Computer.FileSystem.Drives.First(drive => drive.IsReady).VolumeLabel + " Free Space: " +
                           b2b(My.MyProject.Computer.FileSystem.Drives.First(drive => drive.IsReady).TotalFreeSpace));
        // A drive that is not ready still gets a row, labelled by its drive type. Its three empty
        // sub-items keep every row at four columns.
        foreach (var drive in My.MyProject.Computer.FileSystem.Drives)
        {
            if (drive.IsReady)
            {
                var item = ListView1.Items.Add(drive.VolumeLabel);
                // "Drive" is the key that InitializeComponent gives to the first image of
                // ImageList1, which is ListView1's small image list.
                item.ImageKey = "Drive";
                item.SubItems.AddRange(new[]
                    { b2b(drive.TotalSize).ToString(), b2b(drive.TotalFreeSpace).ToString(), drive.Name });
            }
            else
            {
                var item = ListView1.Items.Add(drive.DriveType + " (Not Ready)");
                item.ImageKey = "Drive";
                item.SubItems.AddRange(new[] { "", "", "" });
            }
        }

        ListBox2.Items.Add("Total Physical Memory: " + b2b(My.MyProject.Computer.Info.TotalPhysicalMemory));
        ListBox2.Items.Add("Total Virtual Memory: " + b2b(My.MyProject.Computer.Info.TotalVirtualMemory));
        ListBox2.Items.Add("Free Physical Memory: " + b2b(My.MyProject.Computer.Info.AvailablePhysicalMemory));
        ListBox2.Items.Add("Free Virtual Memory: " + b2b(My.MyProject.Computer.Info.AvailableVirtualMemory));
        ListBox3.Items.Add("OS Name: " + My.MyProject.Computer.Info.OSFullName);
        ListBox3.Items.Add("OS Version: " + My.MyProject.Computer.Info.OSVersion);
        ListBox3.Items.Add("OS Platform: " + My.MyProject.Computer.Info.OSPlatform);
        foreach (var screen in Screen.AllScreens)
        {
            var item = ListView2.Items.Add(screen.DeviceName);
            item.ImageKey = "Drive";
            // The colour count is 2 raised to BitsPerPixel and is computed as a double. For
            // example, 32 BPP gives 4294967296 and 24 BPP gives 16777216.
            item.SubItems.AddRange(new string[]
            {
                screen.Bounds.Width + " x " + screen.Bounds.Height,
                screen.BitsPerPixel + " BPP (" + Math.Pow(2.0, screen.BitsPerPixel) + " Colors/Alpha)",
                screen.Primary.ToString()
            });
        }

        ListBox4.Items.Add("Connected: " + My.MyProject.Computer.Network.IsAvailable);
        // Both methods only append to cpubox and gpubox. They rely on the Clear calls at the top
        // of this method to avoid repeats.
        cpuInfo();
        gpuInfo();
    }

    private void Button2_Click(object sender, EventArgs e)
    {
        // Show opens the form modelessly, so this window stays usable. The About button below uses
        // ShowDialog, which blocks until that form closes.
        My.MyProject.Forms.TaskMgr.Show();
    }

    private void Button3_Click(object sender, EventArgs e)
    {
        My.MyProject.Forms.Registry.Show();
    }

    /// <summary>
    /// The late-bound comparisons accept any numeric type, such as ulong or long. The thresholds
    /// run in ascending order, so the last one passed sets the unit. For example, 3221225472 passes
    /// KB, MB and GB but not TB, and becomes 3221225472 / 1073741824 = "3.00 GB". A value below
    /// 1024, such as 512, stays "512.00 Bytes".
    /// </summary>
    public object b2b(object byteSize)
    {
        var unit = " Bytes";
        if (Operators.ConditionalCompareObjectGreaterEqual(byteSize, 1024, false)) unit = " KB";
        if (Operators.ConditionalCompareObjectGreaterEqual(byteSize, 1048576, false)) unit = " MB";
        if (Operators.ConditionalCompareObjectGreaterEqual(byteSize, 1073741824, false)) unit = " GB";
        if (Operators.ConditionalCompareObjectGreaterEqual(byteSize, 1099511627776L, false)) unit = " TB";
        if (unit == " KB")
            byteSize = Operators.DivideObject(byteSize, 1024L);
        else if (unit == " MB")
            byteSize = Operators.DivideObject(byteSize, 1048576L);
        else if (unit == " GB")
            byteSize = Operators.DivideObject(byteSize, 1073741824L);
        else if (unit == " TB") byteSize = Operators.DivideObject(byteSize, 1099511627776L);
        return Strings.FormatNumber(byteSize, 2) + unit;
    }

    private void ListView1_ItemActivate(object sender, EventArgs e)
    {
        // Opens the Mount Point column (sub-item 3). Not-ready drives get three empty sub-items,
        // so they pass an empty path rather than failing on the index. Mono raises this event also
        // for a double-click beside the rows, with nothing selected: then there is nothing to open.
        if (ListView1.SelectedItems.Count == 0) return;
        My.MyProject.Forms.Explorer.open(ListView1.SelectedItems[0].SubItems[3].Text);
    }

    private void Button4_Click(object sender, EventArgs e)
    {
        My.MyProject.Forms.About.ShowDialog();
    }

    public void cpuInfo()
    {
        // The loop runs once per Win32_Processor instance, so a machine with several processors
        // shows one seven-line block for each.
        var query = new ObjectQuery("SELECT * FROM Win32_Processor");
        var searcher = new ManagementObjectSearcher(query);
        foreach (var current in searcher.Get())
        {
            cpubox.Items.Add(Operators.AddObject("CPU Name: ", current["Name"]));
            cpubox.Items.Add(Operators.AddObject("Caption: ", current["Caption"]));
            cpubox.Items.Add(Operators.AddObject("Manufacturer: ", current["Manufacturer"]));
            // If WMI returns null for a property, C# string concatenation treats it as empty, so
            // the line shows only its label.
            cpubox.Items.Add("Core Count: " + current["NumberOfCores"]);
            cpubox.Items.Add("Logical Processors: " + current["NumberOfLogicalProcessors"]);
            cpubox.Items.Add("Addr Bus Width: " + current["AddressWidth"]);
            cpubox.Items.Add("Data Bus Width: " + current["DataWidth"]);
        }
    }

    public void gpuInfo()
    {
        var query = new ObjectQuery("SELECT * FROM Win32_VideoController");
        var searcher = new ManagementObjectSearcher(query);
        // The loop adds one five-line block for each Win32_VideoController instance, in the order
        // the searcher returns them.
        foreach (var current in searcher.Get())
        {
            gpubox.Items.Add(Operators.AddObject("GPU Name: ", current["Name"]));
            gpubox.Items.Add(Operators.AddObject("Caption: ", current["Caption"]));
            gpubox.Items.Add(Operators.AddObject("GPU Chipset: ", current["VideoProcessor"]));
            gpubox.Items.Add("Maximum Refresh Rate: " + current["MaxRefreshRate"]);
            gpubox.Items.Add("Video Mode: " + current["VideoModeDescription"]);
        }
    }
}
