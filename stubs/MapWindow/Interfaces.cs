// Stand-in for the map host's plug-in interfaces: only what the plug-in implements or calls.
using System.Drawing;

namespace MapWindow.Interfaces
{
    public interface IPlugin
    {
        string Author { get; }
        string BuildDate { get; }
        string Description { get; }
        string Name { get; }
        string SerialNumber { get; }
        string Version { get; }
        void Initialize(IMapWin MapWin, int ParentHandle);
        void ItemClicked(string ItemName, ref bool Handled);
        void LayerRemoved(int Handle);
        void LayersAdded(Layer[] Layers);
        void LayersCleared();
        void LayerSelected(int Handle);
        void LegendDoubleClick(int Handle, ClickLocation Location, ref bool Handled);
        void LegendMouseDown(int Handle, int Button, ClickLocation Location, ref bool Handled);
        void LegendMouseUp(int Handle, int Button, ClickLocation Location, ref bool Handled);
        void MapDragFinished(Rectangle Bounds, ref bool Handled);
        void MapExtentsChanged();
        void MapMouseDown(int Button, int Shift, int x, int y, ref bool Handled);
        void MapMouseMove(int ScreenX, int ScreenY, ref bool Handled);
        void MapMouseUp(int Button, int Shift, int x, int y, ref bool Handled);
        void Message(string msg, ref bool Handled);
        void ProjectLoading(string ProjectFile, string SettingsString);
        void ProjectSaving(string ProjectFile, ref string SettingsString);
        void ShapesSelected(int Handle, SelectInfo SelectInfo);
        void Terminate();
    }

    public interface IMapWin
    {
        Menus Menus { get; }
        StatusBar StatusBar { get; }
    }

    public interface Menus
    {
        void AddMenu(string Name);
        void Remove(string Name);
    }

    public interface StatusBar
    {
        int NumPanels { get; }
        StatusBarItem AddPanel(int InsertAt);
        void RemovePanel(StatusBarItem Panel);
    }

    public interface StatusBarItem
    {
        int MinWidth { get; set; }
        bool AutoSize { get; set; }
    }

    public interface Layer { }

    public interface SelectInfo { }

    /// <summary>
    /// This enum declares no named values, so locations passed to the legend handlers can only be
    /// cast integers; the host's ClickLocation names its values.
    /// </summary>
    public enum ClickLocation { }
}
