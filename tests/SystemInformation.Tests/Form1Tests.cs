/*
 * Drives Form1 and the windows it opens through their controls, comparing what they show with the
 * same facts read directly on the test machine. Those facts come from ComputerInfo, DriveInfo,
 * /proc/cpuinfo, the process list and the registry. Each test shows a fresh Form1 and afterwards
 * closes every open form, so the default windows reached through My.MyProject.Forms are recreated
 * for the next test. Some asserts expect a single 1024 x 768 display at 24-bit depth and a drive
 * named "/". They hold only on a machine set up that way.
 */
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

namespace SysInfo.Tests;

/// <summary>The System Information window, shown as the Info button shows it.</summary>
public class Form1Tests : IDisposable
{
    private readonly Form1 form = new();

    public Form1Tests() => form.Show();

    public void Dispose()
    {
        // The forms are copied to a list first, because closing one removes it from OpenForms
        // while it is being iterated.
        foreach (var open in Application.OpenForms.Cast<Form>().ToList()) open.Close();
    }

    private static string[] Lines(ListBox box) => box.Items.Cast<object>().Select(item => item.ToString()).ToArray();

    [Fact]
    public void Tabs_HoldThisMachinesValues_AndRefreshDoesNotDoubleThem()
    {
        var info = new Microsoft.VisualBasic.Devices.ComputerInfo();
        Assert.Equal(info.OSFullName, Lines(form.ListBox1)[0]);
        Assert.Equal("Total Physical Memory: " + form.b2b(info.TotalPhysicalMemory), Lines(form.ListBox2)[0]);
        Assert.Equal("OS Version: " + info.OSVersion, Lines(form.ListBox3)[1]);
        Assert.Equal(Screen.AllScreens.Select(screen => screen.DeviceName), form.ListView2.Items.Cast<ListViewItem>().Select(row => row.Text));
        // Assumes the test display runs at 1024 x 768.
        Assert.Equal("1024 x 768", form.ListView2.Items[0].SubItems[1].Text);
        Assert.Equal(new[] { "Connected: " + new Microsoft.VisualBasic.Devices.Network().IsAvailable }, Lines(form.ListBox4));
        // Item counts are taken before Button1 is clicked and compared afterwards. Equal counts
        // show the refresh clears each list rather than appending a second copy.
        var counts = new[] { form.ListBox1, form.ListBox2, form.ListBox3, form.ListBox4, form.cpubox, form.gpubox }.Select(box => box.Items.Count).ToList();
        form.Button1.PerformClick();
        Assert.Equal(counts, new[] { form.ListBox1, form.ListBox2, form.ListBox3, form.ListBox4, form.cpubox, form.gpubox }.Select(box => box.Items.Count));
        Assert.Equal(DriveInfo.GetDrives().Length, form.ListView1.Items.Count);
    }

    [Fact]
    public void DriveRow_ShowsItsSpace_AndActivatingItOpensItsFiles()
    {
        var root = DriveInfo.GetDrives().First(drive => drive.Name == "/");
        var row = form.ListView1.Items.Cast<ListViewItem>().Single(item => item.SubItems[3].Text == "/");
        Assert.Equal(form.b2b(root.TotalSize).ToString(), row.SubItems[1].Text);
        form.TabControl1.SelectedTab = form.TabPage2;
        // OnItemActivate is protected, so it is invoked by reflection to raise ItemActivate as a
        // double-click or Enter would.
        var activate = typeof(ListView).GetMethod("OnItemActivate", BindingFlags.NonPublic | BindingFlags.Instance);
        activate.Invoke(form.ListView1, new object[] { EventArgs.Empty });
        // With no row selected, activation must not show the file view. Reading the property here
        // only creates a hidden window.
        Assert.False(My.MyProject.Forms.Explorer.Visible);
        row.Selected = true;
        // Now the "/" row is selected, so activation should open the file view at that drive's
        // root.
        activate.Invoke(form.ListView1, new object[] { EventArgs.Empty });
        var explorer = My.MyProject.Forms.Explorer;
        Assert.True(explorer.Visible);
        Assert.Equal("/", explorer.Text);
        Assert.Equal(Directory.GetFileSystemEntries("/").Select(Path.GetFileName), explorer.ListView1.Items.Cast<ListViewItem>().Select(item => item.Text));
        // An empty path is not a folder, so the view lists nothing.
        explorer.open("");
        Assert.Empty(explorer.ListView1.Items);
    }

    [Fact]
    public void HardwareTab_ListsTheCpuAndTheDisplay()
    {
        // Split(':')[1] takes the text after the first colon of the first "model name" line, which
        // the stub also reports as the CPU name.
        var model = File.ReadAllLines("/proc/cpuinfo").First(line => line.StartsWith("model name")).Split(':')[1].Trim();
        Assert.Contains("CPU Name: " + model, Lines(form.cpubox));
        Assert.Contains("Logical Processors: " + Environment.ProcessorCount, Lines(form.cpubox));
        // 16777216 is 2 to the power of a 24-bit depth, as the stub builds the video mode.
        Assert.Contains("Video Mode: 1024 x 768 x 16777216 colors", Lines(form.gpubox));
    }

    [Fact]
    public void ProcessList_ListsThisProcess()
    {
        form.TabControl1.SelectedTab = form.TabPage7;
        form.Button2.PerformClick();
        var process = System.Diagnostics.Process.GetCurrentProcess();
        var rows = My.MyProject.Forms.TaskMgr.ListView1.Items.Cast<ListViewItem>();
        Assert.Contains(rows, row => row.Text == process.ProcessName && row.SubItems[1].Text == process.Id.ToString());
    }

    [Fact]
    public void Registry_ShowsAKeyAndItsValues()
    {
        // The key is disposed once the value is written. The finally block removes the whole test
        // key so no run leaves it behind.
        using (var key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(@"Software\SysInfoTest"))
            key.SetValue("Answer", "42");
        try
        {
            form.TabControl1.SelectedTab = form.TabPage7;
        form.Button3.PerformClick();
            var tree = My.MyProject.Forms.Registry.TreeView1;
            // Nodes[0] is HKEY_CURRENT_USER, the first hive the Registry window adds.
            var node = tree.Nodes[0];
            foreach (var name in new[] { "Software", "SysInfoTest" })
            {
                // Expand raises BeforeExpand, which replaces the placeholder child with the real
                // sub-keys before the match below. Names are compared ignoring case, as registry
                // names are.
                node.Expand();
                node = node.Nodes.Cast<TreeNode>().Single(child => string.Equals(child.Text, name, StringComparison.OrdinalIgnoreCase));
            }
            // Setting SelectedNode raises AfterSelect, which fills the values list.
            tree.SelectedNode = node;
            var values = My.MyProject.Forms.Registry.ListView1.Items.Cast<ListViewItem>();
            Assert.Equal(new[] { "Answer=42" }, values.Select(row => row.Text + "=" + row.SubItems[1].Text));
        }
        finally
        {
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(@"Software\SysInfoTest");
        }
    }

    [Fact]
    public void About_NamesTheProgramAndItsVersion()
    {
        string shown = null;
        // Timer ticks are handled by whatever message loop is running, so they can read and close
        // the About window even while Button4's click has not returned. Until that window is
        // visible, each tick does nothing.
        using var closer = new System.Windows.Forms.Timer { Interval = 100, Enabled = true };
        closer.Tick += (sender, e) =>
        {
            if (!My.MyProject.Forms.About.Visible) return;
            shown = My.MyProject.Forms.About.Label1.Text;
            My.MyProject.Forms.About.Close();
        };
        form.TabControl1.SelectedTab = form.TabPage7;
        form.Button4.PerformClick();
        Assert.Equal("SysInfo 3.0.0.0", shown);
    }

    [Fact]
    public void B2b_PicksTheLargestUnitReached()
    {
        // The invariant culture fixes the "," group and "." decimal separators in the expected
        // strings.
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture;
        // For example, 1048575 / 1024 is 1023.999..., still below 1024, so KB is kept, yet two
        // decimals round it to "1,024.00 KB". The string "2048" is read as a number, giving "2.00
        // KB".
        var values = new object[] { 0, 1023, 1024, 1048575, 1048576, 3221225472L, 1099511627776L, "2048" };
        Assert.Equal(
            new[] { "0.00 Bytes", "1,023.00 Bytes", "1.00 KB", "1,024.00 KB", "1.00 MB", "3.00 GB", "1.00 TB", "2.00 KB" },
            values.Select(value => form.b2b(value)));
    }
}
