using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Resources;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace SysInfo;

[DesignerGenerated]
public partial class Form1 : Form
{
    private IContainer components;

    [AccessedThroughProperty("TabControl1")]
    private TabControl _TabControl1;

    [AccessedThroughProperty("TabPage1")]
    private TabPage _TabPage1;

    [AccessedThroughProperty("TabPage2")]
    private TabPage _TabPage2;

    [field: AccessedThroughProperty("ListBox1")]
    internal virtual ListBox ListBox1 { get; set; }

    [AccessedThroughProperty("ListView1")]
    private ListView _ListView1;

    [field: AccessedThroughProperty("v_label")]
    internal virtual ColumnHeader v_label { get; set; }

    [field: AccessedThroughProperty("ttl_space")]
    internal virtual ColumnHeader ttl_space { get; set; }

    [field: AccessedThroughProperty("fr_space")]
    internal virtual ColumnHeader fr_space { get; set; }

    [field: AccessedThroughProperty("mount_point")]
    internal virtual ColumnHeader mount_point { get; set; }

    [field: AccessedThroughProperty("ImageList1")]
    internal virtual ImageList ImageList1 { get; set; }

    [AccessedThroughProperty("TabPage3")]
    private TabPage _TabPage3;

    [field: AccessedThroughProperty("ListBox2")]
    internal virtual ListBox ListBox2 { get; set; }

    [AccessedThroughProperty("TabPage4")]
    private TabPage _TabPage4;

    [field: AccessedThroughProperty("ListBox3")]
    internal virtual ListBox ListBox3 { get; set; }

    [AccessedThroughProperty("TabPage5")]
    private TabPage _TabPage5;

    [AccessedThroughProperty("ListView2")]
    private ListView _ListView2;

    [field: AccessedThroughProperty("display_name")]
    internal virtual ColumnHeader display_name { get; set; }

    [field: AccessedThroughProperty("resolution")]
    internal virtual ColumnHeader resolution { get; set; }

    [field: AccessedThroughProperty("bpp")]
    internal virtual ColumnHeader bpp { get; set; }

    [field: AccessedThroughProperty("primary")]
    internal virtual ColumnHeader primary { get; set; }

    [AccessedThroughProperty("TabPage6")]
    private TabPage _TabPage6;

    [field: AccessedThroughProperty("ListBox4")]
    internal virtual ListBox ListBox4 { get; set; }

    [AccessedThroughProperty("TabPage7")]
    private TabPage _TabPage7;

    [AccessedThroughProperty("Button2")]
    private Button _Button2;

    [AccessedThroughProperty("Button1")]
    private Button _Button1;

    [AccessedThroughProperty("Button3")]
    private Button _Button3;

    [field: AccessedThroughProperty("Label1")]
    internal virtual Label Label1 { get; set; }

    [AccessedThroughProperty("Button4")]
    private Button _Button4;

    [AccessedThroughProperty("TabPage8")]
    private TabPage _TabPage8;

    [AccessedThroughProperty("TabControl2")]
    private TabControl _TabControl2;

    [AccessedThroughProperty("TabPage9")]
    private TabPage _TabPage9;

    [AccessedThroughProperty("TabPage10")]
    private TabPage _TabPage10;

    [field: AccessedThroughProperty("cpubox")]
    internal virtual ListBox cpubox { get; set; }

    [field: AccessedThroughProperty("gpubox")]
    internal virtual ListBox gpubox { get; set; }

    internal virtual TabControl TabControl1
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabControl1;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabControl1 = value;
        }
    }

    internal virtual TabPage TabPage1
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage1;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage1 = value;
        }
    }

    internal virtual TabPage TabPage2
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage2;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage2 = value;
        }
    }

    internal virtual ListView ListView1
    {
        [DebuggerNonUserCode]
        get
        {
            return _ListView1;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            EventHandler handler = ListView1_ItemActivate;
            if (_ListView1 != null)
            {
                _ListView1.ItemActivate -= handler;
            }
            _ListView1 = value;
            if (_ListView1 != null)
            {
                _ListView1.ItemActivate += handler;
            }
        }
    }

    internal virtual TabPage TabPage3
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage3;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage3 = value;
        }
    }

    internal virtual TabPage TabPage4
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage4;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage4 = value;
        }
    }

    internal virtual TabPage TabPage5
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage5;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage5 = value;
        }
    }

    internal virtual ListView ListView2
    {
        [DebuggerNonUserCode]
        get
        {
            return _ListView2;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _ListView2 = value;
        }
    }

    internal virtual TabPage TabPage6
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage6;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage6 = value;
        }
    }

    internal virtual TabPage TabPage7
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage7;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage7 = value;
        }
    }

    internal virtual Button Button2
    {
        [DebuggerNonUserCode]
        get
        {
            return _Button2;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            EventHandler handler = Button2_Click;
            if (_Button2 != null)
            {
                _Button2.Click -= handler;
            }
            _Button2 = value;
            if (_Button2 != null)
            {
                _Button2.Click += handler;
            }
        }
    }

    internal virtual Button Button1
    {
        [DebuggerNonUserCode]
        get
        {
            return _Button1;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            EventHandler handler = Button1_Click;
            if (_Button1 != null)
            {
                _Button1.Click -= handler;
            }
            _Button1 = value;
            if (_Button1 != null)
            {
                _Button1.Click += handler;
            }
        }
    }

    internal virtual Button Button3
    {
        [DebuggerNonUserCode]
        get
        {
            return _Button3;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            EventHandler handler = Button3_Click;
            if (_Button3 != null)
            {
                _Button3.Click -= handler;
            }
            _Button3 = value;
            if (_Button3 != null)
            {
                _Button3.Click += handler;
            }
        }
    }

    internal virtual Button Button4
    {
        [DebuggerNonUserCode]
        get
        {
            return _Button4;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            EventHandler handler = Button4_Click;
            if (_Button4 != null)
            {
                _Button4.Click -= handler;
            }
            _Button4 = value;
            if (_Button4 != null)
            {
                _Button4.Click += handler;
            }
        }
    }

    internal virtual TabPage TabPage8
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage8;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage8 = value;
        }
    }

    internal virtual TabControl TabControl2
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabControl2;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabControl2 = value;
        }
    }

    internal virtual TabPage TabPage9
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage9;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage9 = value;
        }
    }

    internal virtual TabPage TabPage10
    {
        [DebuggerNonUserCode]
        get
        {
            return _TabPage10;
        }
        [MethodImpl(MethodImplOptions.Synchronized)]
        [DebuggerNonUserCode]
        set
        {
            _TabPage10 = value;
        }
    }

    [DebuggerNonUserCode]
    public Form1()
    {
        components = null;
        Load += Form1_Load;
        InitializeComponent();
    }

    [DebuggerNonUserCode]
    protected override void Dispose(bool disposing)
    {
        try
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
        }
        finally
        {
            base.Dispose(disposing);
        }
    }

    [DebuggerStepThrough]
    private void InitializeComponent()
    {
        components = new Container();
        ComponentResourceManager resources = new ComponentResourceManager(typeof(Form1));
        TabControl1 = new TabControl();
        TabPage1 = new TabPage();
        ListBox1 = new ListBox();
        TabPage2 = new TabPage();
        ListView1 = new ListView();
        v_label = new ColumnHeader();
        ttl_space = new ColumnHeader();
        fr_space = new ColumnHeader();
        mount_point = new ColumnHeader();
        ImageList1 = new ImageList(components);
        TabPage3 = new TabPage();
        ListBox2 = new ListBox();
        TabPage4 = new TabPage();
        ListBox3 = new ListBox();
        TabPage5 = new TabPage();
        ListView2 = new ListView();
        display_name = new ColumnHeader();
        resolution = new ColumnHeader();
        bpp = new ColumnHeader();
        primary = new ColumnHeader();
        TabPage6 = new TabPage();
        ListBox4 = new ListBox();
        TabPage8 = new TabPage();
        TabControl2 = new TabControl();
        TabPage9 = new TabPage();
        TabPage10 = new TabPage();
        TabPage7 = new TabPage();
        Button4 = new Button();
        Label1 = new Label();
        Button3 = new Button();
        Button2 = new Button();
        Button1 = new Button();
        cpubox = new ListBox();
        gpubox = new ListBox();
        TabControl1.SuspendLayout();
        TabPage1.SuspendLayout();
        TabPage2.SuspendLayout();
        TabPage3.SuspendLayout();
        TabPage4.SuspendLayout();
        TabPage5.SuspendLayout();
        TabPage6.SuspendLayout();
        TabPage8.SuspendLayout();
        TabControl2.SuspendLayout();
        TabPage9.SuspendLayout();
        TabPage10.SuspendLayout();
        TabPage7.SuspendLayout();
        SuspendLayout();
        TabControl1.Controls.Add(TabPage1);
        TabControl1.Controls.Add(TabPage2);
        TabControl1.Controls.Add(TabPage3);
        TabControl1.Controls.Add(TabPage4);
        TabControl1.Controls.Add(TabPage5);
        TabControl1.Controls.Add(TabPage6);
        TabControl1.Controls.Add(TabPage8);
        TabControl1.Controls.Add(TabPage7);
        TabControl1.Dock = DockStyle.Fill;
        TabControl1.Location = new Point(0, 0);
        TabControl1.Margin = new Padding(2);
        TabControl1.Name = "TabControl1";
        TabControl1.SelectedIndex = 0;
        TabControl1.Size = new Size(535, 327);
        TabControl1.TabIndex = 0;
        TabPage1.Controls.Add(ListBox1);
        TabPage1.Location = new Point(4, 22);
        TabPage1.Margin = new Padding(2);
        TabPage1.Name = "TabPage1";
        TabPage1.Padding = new Padding(2);
        TabPage1.Size = new Size(527, 301);
        TabPage1.TabIndex = 0;
        TabPage1.Text = "Overview";
        TabPage1.UseVisualStyleBackColor = true;
        ListBox1.Dock = DockStyle.Fill;
        ListBox1.FormattingEnabled = true;
        ListBox1.Location = new Point(2, 2);
        ListBox1.Margin = new Padding(2);
        ListBox1.Name = "ListBox1";
        ListBox1.Size = new Size(523, 297);
        ListBox1.TabIndex = 0;
        TabPage2.Controls.Add(ListView1);
        TabPage2.Location = new Point(4, 22);
        TabPage2.Margin = new Padding(2);
        TabPage2.Name = "TabPage2";
        TabPage2.Padding = new Padding(2);
        TabPage2.Size = new Size(527, 301);
        TabPage2.TabIndex = 1;
        TabPage2.Text = "Storage Devices";
        TabPage2.UseVisualStyleBackColor = true;
        ListView1.Columns.AddRange(
        [
            v_label,
            ttl_space,
            fr_space,
            mount_point
        ]);
        ListView1.Dock = DockStyle.Fill;
        ListView1.GridLines = true;
        ListView1.Location = new Point(2, 2);
        ListView1.Margin = new Padding(2);
        ListView1.Name = "ListView1";
        ListView1.Size = new Size(523, 297);
        ListView1.SmallImageList = ImageList1;
        ListView1.TabIndex = 0;
        ListView1.UseCompatibleStateImageBehavior = false;
        ListView1.View = View.Details;
        v_label.Text = "Volume Label";
        v_label.Width = 275;
        ttl_space.Text = "Total Space";
        ttl_space.Width = 150;
        fr_space.Text = "Free Space";
        fr_space.Width = 150;
        mount_point.Text = "Mount Point";
        mount_point.Width = 150;
        ImageList1.ImageStream = (ImageListStreamer)resources.GetObject("ImageList1.ImageStream");
        ImageList1.TransparentColor = Color.Transparent;
        ImageList1.Images.SetKeyName(0, "Drive");
        TabPage3.Controls.Add(ListBox2);
        TabPage3.Location = new Point(4, 22);
        TabPage3.Margin = new Padding(2);
        TabPage3.Name = "TabPage3";
        TabPage3.Padding = new Padding(2);
        TabPage3.Size = new Size(527, 301);
        TabPage3.TabIndex = 2;
        TabPage3.Text = "Memory";
        TabPage3.UseVisualStyleBackColor = true;
        ListBox2.Dock = DockStyle.Fill;
        ListBox2.FormattingEnabled = true;
        ListBox2.Location = new Point(2, 2);
        ListBox2.Margin = new Padding(2);
        ListBox2.Name = "ListBox2";
        ListBox2.Size = new Size(523, 297);
        ListBox2.TabIndex = 0;
        TabPage4.Controls.Add(ListBox3);
        TabPage4.Location = new Point(4, 22);
        TabPage4.Margin = new Padding(2);
        TabPage4.Name = "TabPage4";
        TabPage4.Padding = new Padding(2);
        TabPage4.Size = new Size(527, 301);
        TabPage4.TabIndex = 3;
        TabPage4.Text = "OS";
        TabPage4.UseVisualStyleBackColor = true;
        ListBox3.Dock = DockStyle.Fill;
        ListBox3.FormattingEnabled = true;
        ListBox3.Location = new Point(2, 2);
        ListBox3.Margin = new Padding(2);
        ListBox3.Name = "ListBox3";
        ListBox3.Size = new Size(523, 297);
        ListBox3.TabIndex = 0;
        TabPage5.Controls.Add(ListView2);
        TabPage5.Location = new Point(4, 22);
        TabPage5.Margin = new Padding(2);
        TabPage5.Name = "TabPage5";
        TabPage5.Padding = new Padding(2);
        TabPage5.Size = new Size(527, 301);
        TabPage5.TabIndex = 4;
        TabPage5.Text = "Displays";
        TabPage5.UseVisualStyleBackColor = true;
        ListView2.Columns.AddRange(
        [
            display_name,
            resolution,
            bpp,
            primary
        ]);
        ListView2.Dock = DockStyle.Fill;
        ListView2.GridLines = true;
        ListView2.Location = new Point(2, 2);
        ListView2.Margin = new Padding(2);
        ListView2.Name = "ListView2";
        ListView2.Size = new Size(523, 297);
        ListView2.TabIndex = 0;
        ListView2.UseCompatibleStateImageBehavior = false;
        ListView2.View = View.Details;
        display_name.Text = "Name";
        display_name.Width = 200;
        resolution.Text = "Resolution";
        resolution.Width = 150;
        bpp.Text = "BPP";
        bpp.Width = 200;
        primary.Text = "Primary";
        primary.Width = 75;
        TabPage6.Controls.Add(ListBox4);
        TabPage6.Location = new Point(4, 22);
        TabPage6.Margin = new Padding(2);
        TabPage6.Name = "TabPage6";
        TabPage6.Padding = new Padding(2);
        TabPage6.Size = new Size(527, 301);
        TabPage6.TabIndex = 5;
        TabPage6.Text = "Network";
        TabPage6.UseVisualStyleBackColor = true;
        ListBox4.Dock = DockStyle.Fill;
        ListBox4.FormattingEnabled = true;
        ListBox4.Location = new Point(2, 2);
        ListBox4.Margin = new Padding(2);
        ListBox4.Name = "ListBox4";
        ListBox4.Size = new Size(523, 297);
        ListBox4.TabIndex = 0;
        TabPage8.Controls.Add(TabControl2);
        TabPage8.Location = new Point(4, 22);
        TabPage8.Name = "TabPage8";
        TabPage8.Padding = new Padding(3);
        TabPage8.Size = new Size(527, 301);
        TabPage8.TabIndex = 7;
        TabPage8.Text = "Hardware Information";
        TabPage8.UseVisualStyleBackColor = true;
        TabControl2.Controls.Add(TabPage9);
        TabControl2.Controls.Add(TabPage10);
        TabControl2.Dock = DockStyle.Fill;
        TabControl2.Location = new Point(3, 3);
        TabControl2.Name = "TabControl2";
        TabControl2.SelectedIndex = 0;
        TabControl2.Size = new Size(521, 295);
        TabControl2.TabIndex = 0;
        TabPage9.Controls.Add(cpubox);
        TabPage9.Location = new Point(4, 22);
        TabPage9.Name = "TabPage9";
        TabPage9.Padding = new Padding(3);
        TabPage9.Size = new Size(513, 269);
        TabPage9.TabIndex = 0;
        TabPage9.Text = "CPU";
        TabPage9.UseVisualStyleBackColor = true;
        TabPage10.Controls.Add(gpubox);
        TabPage10.Location = new Point(4, 22);
        TabPage10.Name = "TabPage10";
        TabPage10.Padding = new Padding(3);
        TabPage10.Size = new Size(513, 269);
        TabPage10.TabIndex = 1;
        TabPage10.Text = "GPU";
        TabPage10.UseVisualStyleBackColor = true;
        TabPage7.Controls.Add(Button4);
        TabPage7.Controls.Add(Label1);
        TabPage7.Controls.Add(Button3);
        TabPage7.Controls.Add(Button2);
        TabPage7.Controls.Add(Button1);
        TabPage7.Location = new Point(4, 22);
        TabPage7.Margin = new Padding(2);
        TabPage7.Name = "TabPage7";
        TabPage7.Padding = new Padding(2);
        TabPage7.Size = new Size(527, 301);
        TabPage7.TabIndex = 6;
        TabPage7.Text = "Extra Tools";
        TabPage7.UseVisualStyleBackColor = true;
        Button4.FlatStyle = FlatStyle.System;
        Button4.Location = new Point(153, 151);
        Button4.Margin = new Padding(2);
        Button4.Name = "Button4";
        Button4.Size = new Size(142, 45);
        Button4.TabIndex = 4;
        Button4.Text = "About";
        Button4.UseVisualStyleBackColor = true;
        Label1.AutoSize = true;
        Label1.Location = new Point(8, 245);
        Label1.Name = "Label1";
        Label1.Size = new Size(340, 13);
        Label1.TabIndex = 3;
        Label1.Text = "The above tools may cause damage to windows. Use at your own risk.";
        Button3.FlatStyle = FlatStyle.System;
        Button3.Location = new Point(153, 102);
        Button3.Margin = new Padding(2);
        Button3.Name = "Button3";
        Button3.Size = new Size(142, 45);
        Button3.TabIndex = 2;
        Button3.Text = "Registry";
        Button3.UseVisualStyleBackColor = true;
        Button2.FlatStyle = FlatStyle.System;
        Button2.Location = new Point(153, 53);
        Button2.Margin = new Padding(2);
        Button2.Name = "Button2";
        Button2.Size = new Size(142, 45);
        Button2.TabIndex = 1;
        Button2.Text = "Process List";
        Button2.UseVisualStyleBackColor = true;
        Button1.FlatStyle = FlatStyle.System;
        Button1.Location = new Point(153, 4);
        Button1.Margin = new Padding(2);
        Button1.Name = "Button1";
        Button1.Size = new Size(142, 45);
        Button1.TabIndex = 0;
        Button1.Text = "Refresh";
        Button1.UseVisualStyleBackColor = true;
        cpubox.Dock = DockStyle.Fill;
        cpubox.FormattingEnabled = true;
        cpubox.Location = new Point(3, 3);
        cpubox.Name = "cpubox";
        cpubox.Size = new Size(507, 263);
        cpubox.TabIndex = 0;
        gpubox.Dock = DockStyle.Fill;
        gpubox.FormattingEnabled = true;
        gpubox.Location = new Point(3, 3);
        gpubox.Name = "gpubox";
        gpubox.Size = new Size(507, 263);
        gpubox.TabIndex = 0;
        AutoScaleDimensions = new SizeF(6f, 13f);
        AutoScaleMode = AutoScaleMode.Font;
        ClientSize = new Size(535, 327);
        Controls.Add(TabControl1);
        FormBorderStyle = FormBorderStyle.FixedDialog;
        Margin = new Padding(2);
        MaximizeBox = false;
        MinimizeBox = false;
        Name = "Form1";
        ShowIcon = false;
        ShowInTaskbar = false;
        Text = "System Information";
        TabControl1.ResumeLayout(false);
        TabPage1.ResumeLayout(false);
        TabPage2.ResumeLayout(false);
        TabPage3.ResumeLayout(false);
        TabPage4.ResumeLayout(false);
        TabPage5.ResumeLayout(false);
        TabPage6.ResumeLayout(false);
        TabPage8.ResumeLayout(false);
        TabControl2.ResumeLayout(false);
        TabPage9.ResumeLayout(false);
        TabPage10.ResumeLayout(false);
        TabPage7.ResumeLayout(false);
        TabPage7.PerformLayout();
        ResumeLayout(false);
    }
}
