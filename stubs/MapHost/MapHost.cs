// Stand-in for the map host: a window with a menu bar and a status bar that loads the IPlugin
// types of a plug-in DLL and does the host's part for them, and no more.
using System;
using System.Collections.Generic;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using MapWindow.Interfaces;
using WinStatusBar = System.Windows.Forms.StatusBar;

namespace MapHost
{
    public class MapHost : Form, IMapWin, Menus, MapWindow.Interfaces.StatusBar
    {
        public readonly List<IPlugin> Plugins = new List<IPlugin>();
        public readonly MenuStrip MenuBar = new MenuStrip();
        public readonly WinStatusBar Status = new WinStatusBar { ShowPanels = true };

        public MapHost()
        {
            Text = "Map host";
            ClientSize = new System.Drawing.Size(640, 400);
            MenuBar.Items.Add("Save project", null, (s, e) => SaveProject());
            for (int i = 1; i <= 3; i++) Status.Panels.Add("Host panel " + i);
            Controls.Add(Status);
            Controls.Add(MenuBar);
            MainMenuStrip = MenuBar;
            FormClosed += (s, e) => Plugins.ForEach(p => p.Terminate());
        }

        /// <summary>Loads and initialises each public IPlugin type of the DLL, printing a line for each.</summary>
        public void LoadPlugins(string dll)
        {
            // As a host that loads plug-ins from their own folder, it finds their own assemblies there.
            string folder = Path.GetDirectoryName(Path.GetFullPath(dll));
            AppDomain.CurrentDomain.AssemblyResolve += (s, e) =>
            {
                string file = Path.Combine(folder, new AssemblyName(e.Name).Name + ".dll");
                return File.Exists(file) ? Assembly.LoadFrom(file) : null;
            };
            foreach (Type type in Assembly.LoadFrom(dll).GetExportedTypes())
            {
                if (type.IsAbstract || !typeof(IPlugin).IsAssignableFrom(type)) continue;
                IPlugin plugin = (IPlugin)Activator.CreateInstance(type);
                Console.WriteLine("{0} {1} by {2}: {3} (built {4})", plugin.Name, plugin.Version, plugin.Author, plugin.Description, plugin.BuildDate);
                Plugins.Add(plugin);
                plugin.Initialize(this, Handle.ToInt32());
            }
        }

        /// <summary>Hands the project's saving to each plug-in; the host itself writes no project file.</summary>
        public void SaveProject()
        {
            string settings = "";
            foreach (IPlugin plugin in Plugins) plugin.ProjectSaving(Path.GetFullPath("project.mwprj"), ref settings);
        }

        Menus IMapWin.Menus { get { return this; } }
        MapWindow.Interfaces.StatusBar IMapWin.StatusBar { get { return this; } }

        public void AddMenu(string Name)
        {
            ToolStripMenuItem item = new ToolStripMenuItem(Name) { Name = Name };
            item.Click += (s, e) =>
            {
                bool handled = false;
                foreach (IPlugin plugin in Plugins)
                {
                    plugin.ItemClicked(Name, ref handled);
                    if (handled) break;
                }
            };
            MenuBar.Items.Add(item);
        }

        public void Remove(string Name)
        {
            MenuBar.Items.RemoveByKey(Name);
        }

        public int NumPanels { get { return Status.Panels.Count; } }

        public StatusBarItem AddPanel(int InsertAt)
        {
            Panel panel = new Panel();
            Status.Panels.Insert(InsertAt, panel);
            return panel;
        }

        public void RemovePanel(StatusBarItem Panel)
        {
            Status.Panels.Remove((Panel)Panel);
        }

        private class Panel : StatusBarPanel, StatusBarItem
        {
            bool StatusBarItem.AutoSize
            {
                get { return AutoSize != StatusBarPanelAutoSize.None; }
                set { AutoSize = value ? StatusBarPanelAutoSize.Contents : StatusBarPanelAutoSize.None; }
            }
        }

        [STAThread]
        static void Main(string[] args)
        {
            MapHost host = new MapHost();
            if (args.Length > 0) host.LoadPlugins(args[0]);
            Application.Run(host);
        }
    }
}
