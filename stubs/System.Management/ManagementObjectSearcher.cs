// Stand-in for the WMI client (System.Management): WMI is a Windows service, and Mono's searcher
// throws NotImplementedException. Holds only what Form1 calls and answers its two queries from
// this machine: Win32_Processor from /proc/cpuinfo, Win32_VideoController from the X display.
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;

namespace System.Management;

public class ObjectQuery
{
    public ObjectQuery(string queryString)
    {
        QueryString = queryString;
    }

    public string QueryString { get; }
}

public class ManagementBaseObject
{
    private readonly Dictionary<string, object> properties;

    internal ManagementBaseObject(Dictionary<string, object> properties)
    {
        this.properties = properties;
    }

    /// <summary>A property that this machine does not report is null.</summary>
    public object this[string propertyName] => properties.TryGetValue(propertyName, out var value) ? value : null;
}

public class ManagementObject : ManagementBaseObject
{
    internal ManagementObject(Dictionary<string, object> properties) : base(properties)
    {
    }
}

public class ManagementObjectSearcher
{
    private readonly ObjectQuery query;

    public ManagementObjectSearcher(ObjectQuery query)
    {
        this.query = query;
    }

    public ManagementObjectCollection Get()
    {
        // Only the exact form SELECT * FROM one class is matched, and only the two classes below
        // are answered; anything else throws ArgumentException here. The real searcher instead
        // passes any WQL, including WHERE clauses and property lists, to WMI.
        var match = Regex.Match(query.QueryString, @"^\s*SELECT\s+\*\s+FROM\s+(\w+)\s*$", RegexOptions.IgnoreCase);
        switch (match.Success ? match.Groups[1].Value.ToLowerInvariant() : null)
        {
            case "win32_processor":
                return new ManagementObjectCollection(Processors(File.ReadAllText("/proc/cpuinfo")));
            case "win32_videocontroller":
                return new ManagementObjectCollection(VideoControllers());
            default:
                throw new ArgumentException("Unsupported query: " + query.QueryString);
        }
    }

    /// <summary>One object per physical package ("physical id"); all processors where the file has none.</summary>
    private static IEnumerable<ManagementObject> Processors(string cpuinfo)
    {
        var blocks = Regex.Split(cpuinfo.Trim(), @"\n\s*\n")
            .Select(block => block.Split('\n')
                .Select(line => line.Split(new[] { ':' }, 2))
                .Where(pair => pair.Length == 2)
                .GroupBy(pair => pair[0].Trim())
                .ToDictionary(group => group.Key, group => group.First()[1].Trim()))
            .Where(fields => fields.ContainsKey("processor"));
        foreach (var package in blocks.GroupBy(fields => Field(fields, "physical id")))
        {
            var first = package.First();
            var flags = Field(first, "flags");
            object width = flags == null ? null : flags.Split(' ').Contains("lm") ? (ushort)64 : (ushort)32;
            var family = Field(first, "cpu family");
            yield return new ManagementObject(new Dictionary<string, object>
            {
                ["Name"] = Field(first, "model name"),
                ["Caption"] = family == null
                    ? null
                    : $"Family {family} Model {Field(first, "model")} Stepping {Field(first, "stepping")}",
                ["Manufacturer"] = Field(first, "vendor_id"),
                ["NumberOfCores"] = Field(first, "cpu cores") is { } cores ? uint.Parse(cores) : null,
                ["NumberOfLogicalProcessors"] = (uint)package.Count(),
                ["AddressWidth"] = width,
                ["DataWidth"] = width
            });
        }
    }

    private static string Field(Dictionary<string, string> fields, string name) =>
        fields.TryGetValue(name, out var value) ? value : null;

    [DllImport("libX11.so.6")]
    private static extern IntPtr XOpenDisplay(string displayName);

    [DllImport("libX11.so.6")]
    private static extern int XCloseDisplay(IntPtr display);

    [DllImport("libX11.so.6")]
    private static extern IntPtr XServerVendor(IntPtr display);

    [DllImport("libX11.so.6")]
    private static extern int XDefaultScreen(IntPtr display);

    [DllImport("libX11.so.6")]
    private static extern int XDisplayWidth(IntPtr display, int screen);

    [DllImport("libX11.so.6")]
    private static extern int XDisplayHeight(IntPtr display, int screen);

    [DllImport("libX11.so.6")]
    private static extern int XDefaultDepth(IntPtr display, int screen);

    /// <summary>One object for the display named by DISPLAY, none when it can't be opened.</summary>
    private static IEnumerable<ManagementObject> VideoControllers()
    {
        var display = XOpenDisplay(null);
        if (display == IntPtr.Zero) yield break;
        try
        {
            var vendor = Marshal.PtrToStringAnsi(XServerVendor(display));
            var screen = XDefaultScreen(display);
            var depth = XDefaultDepth(display, screen);
            yield return new ManagementObject(new Dictionary<string, object>
            {
                ["Name"] = vendor,
                ["Caption"] = vendor,
                ["VideoProcessor"] = vendor,
                ["VideoModeDescription"] =
                    $"{XDisplayWidth(display, screen)} x {XDisplayHeight(display, screen)} x {Math.Pow(2, depth)} colors"
            });
        }
        finally
        {
            XCloseDisplay(display);
        }
    }
}

public class ManagementObjectCollection : IEnumerable
{
    private readonly List<ManagementObject> objects;

    internal ManagementObjectCollection(IEnumerable<ManagementObject> objects)
    {
        this.objects = objects.ToList();
    }

    public ManagementObjectEnumerator GetEnumerator() => new(objects.GetEnumerator());

    IEnumerator IEnumerable.GetEnumerator() => GetEnumerator();
}

public class ManagementObjectEnumerator : IEnumerator, IDisposable
{
    private List<ManagementObject>.Enumerator inner;

    internal ManagementObjectEnumerator(List<ManagementObject>.Enumerator inner)
    {
        this.inner = inner;
    }

    public ManagementBaseObject Current => inner.Current;

    object IEnumerator.Current => Current;

    public bool MoveNext() => inner.MoveNext();

    /// <summary>
    /// Reset always throws here, while the real enumerator rewinds a collection that was fetched
    /// with the default, rewindable, options.
    /// </summary>
    public void Reset() => throw new NotSupportedException();

    public void Dispose() => inner.Dispose();
}
