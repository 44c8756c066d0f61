using System.Windows.Forms;
using Microsoft.VisualBasic.Devices;

namespace SysInfo;

/// <summary>
/// What Form1 reaches through SysInfo.My.MyProject: the machine and each window's default instance.
/// Internal, so that it does not hide Visual Basic's own My namespace from the program.
/// </summary>
internal static class My
{
    internal static class MyProject
    {
        internal static Computer Computer { get; } = new();

        internal static class Forms
        {
            private static TaskMgr taskMgr;
            private static Registry registry;
            private static Explorer explorer;
            private static About about;

            internal static TaskMgr TaskMgr => Instance(ref taskMgr);
            internal static Registry Registry => Instance(ref registry);
            internal static Explorer Explorer => Instance(ref explorer);
            internal static About About => Instance(ref about);

            /// <summary>A new window when there is none yet or the last one was closed.</summary>
            private static T Instance<T>(ref T form) where T : Form, new()
            {
                if (form == null || form.IsDisposed) form = new T();
                return form;
            }
        }
    }
}
