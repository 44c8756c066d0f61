/*
 * Builds a fixed-size dialog with one centred label filling it, reading the assembly's product
 * name and version separated by a space.
 */
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace SysInfo;

/// <summary>The About dialog: the program's name and version.</summary>
public class About : Form
{
    internal Label Label1;

    public About()
    {
        var assembly = typeof(About).Assembly;
        // If the assembly has no AssemblyProduct attribute, GetCustomAttribute yields null and
        // reading Product throws.
        Label1 = new Label
        {
            Dock = DockStyle.Fill,
            TextAlign = ContentAlignment.MiddleCenter,
            Text = assembly.GetCustomAttribute<AssemblyProductAttribute>().Product + " " + assembly.GetName().Version
        };
        ClientSize = new Size(260, 100);
        Controls.Add(Label1);
        FormBorderStyle = FormBorderStyle.FixedDialog;
        Text = "About";
    }
}
