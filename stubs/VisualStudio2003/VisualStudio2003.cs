// Stand-in for Visual Studio 2003, the host program whose automation object (ProgID
// "VisualStudio.DTE.7.1") ToolboxVS2003.exe drives. It is not Visual Studio: it keeps one toolbox
// in memory for the life of the process, and only the members the tool calls work. Every other
// member throws NotSupportedException.
using System;
using System.Collections;
using System.ComponentModel;
using System.Reflection;
using System.Runtime.InteropServices;
using EnvDTE;

namespace VisualStudio2003
{
	/// <summary>
	/// The automation object that CreateObject("VisualStudio.DTE.7.1") makes.
	/// </summary>
	[ComVisible(true), ProgId("VisualStudio.DTE.7.1")]
	public class Dte : DTE
	{
		private readonly ToolBoxWindow toolBoxWindow;

		public Dte()
		{
			toolBoxWindow = new ToolBoxWindow(this);
		}

		public Windows Windows { get { return new WindowList(toolBoxWindow); } }

		/// <summary>
		/// Only the command the tool sends is known; the stand-in has no properties window to
		/// show, so it does nothing more.
		/// </summary>
		public void ExecuteCommand(string CommandName, string CommandArgs)
		{
			// Any other command throws ArgumentException here, whereas Visual Studio runs any
			// command it defines.
			if (CommandName != "View.PropertiesWindow")
			{
				throw new ArgumentException("Command \"" + CommandName + "\" is not available.", "CommandName");
			}
		}

		/// <summary>
		/// Every explicitly implemented interface member of Dte, WindowList, ToolBoxWindow, Box,
		/// TabList, Tab, ItemList and Item throws this exception. In Visual Studio, those members
		/// return a value or act.
		/// </summary>
		internal static NotSupportedException Unsupported()
		{
			return new NotSupportedException("The Visual Studio 2003 stand-in does not provide this member.");
		}

		void DTE.Quit() { throw Unsupported(); }
		object DTE.GetObject(string Name) { throw Unsupported(); }
		Window DTE.OpenFile(string ViewKind, string FileName) { throw Unsupported(); }
		wizardResult DTE.LaunchWizard(string VSZFile, ref object[] ContextParams) { throw Unsupported(); }
		string DTE.SatelliteDllPath(string Path, string Name) { throw Unsupported(); }
		string DTE.Name { get { throw Unsupported(); } }
		string DTE.FileName { get { throw Unsupported(); } }
		string DTE.Version { get { throw Unsupported(); } }
		object DTE.CommandBars { get { throw Unsupported(); } }
		Events DTE.Events { get { throw Unsupported(); } }
		AddIns DTE.AddIns { get { throw Unsupported(); } }
		Window DTE.MainWindow { get { throw Unsupported(); } }
		Window DTE.ActiveWindow { get { throw Unsupported(); } }
		vsDisplay DTE.DisplayMode { get { throw Unsupported(); } set { throw Unsupported(); } }
		Solution DTE.Solution { get { throw Unsupported(); } }
		Commands DTE.Commands { get { throw Unsupported(); } }
		Properties DTE.get_Properties(string Category, string Page) { throw Unsupported(); }
		SelectedItems DTE.SelectedItems { get { throw Unsupported(); } }
		string DTE.CommandLineArguments { get { throw Unsupported(); } }
		bool DTE.get_IsOpenFile(string ViewKind, string FileName) { throw Unsupported(); }
		DTE DTE.DTE { get { throw Unsupported(); } }
		int DTE.LocaleID { get { throw Unsupported(); } }
		WindowConfigurations DTE.WindowConfigurations { get { throw Unsupported(); } }
		Documents DTE.Documents { get { throw Unsupported(); } }
		Document DTE.ActiveDocument { get { throw Unsupported(); } }
		Globals DTE.Globals { get { throw Unsupported(); } }
		StatusBar DTE.StatusBar { get { throw Unsupported(); } }
		string DTE.FullName { get { throw Unsupported(); } }
		bool DTE.UserControl { get { throw Unsupported(); } set { throw Unsupported(); } }
		ObjectExtenders DTE.ObjectExtenders { get { throw Unsupported(); } }
		Find DTE.Find { get { throw Unsupported(); } }
		vsIDEMode DTE.Mode { get { throw Unsupported(); } }
		ItemOperations DTE.ItemOperations { get { throw Unsupported(); } }
		UndoContext DTE.UndoContext { get { throw Unsupported(); } }
		Macros DTE.Macros { get { throw Unsupported(); } }
		object DTE.ActiveSolutionProjects { get { throw Unsupported(); } }
		DTE DTE.MacrosIDE { get { throw Unsupported(); } }
		string DTE.RegistryRoot { get { throw Unsupported(); } }
		DTE DTE.Application { get { throw Unsupported(); } }
		ContextAttributes DTE.ContextAttributes { get { throw Unsupported(); } }
		SourceControl DTE.SourceControl { get { throw Unsupported(); } }
		bool DTE.SuppressUI { get { throw Unsupported(); } set { throw Unsupported(); } }
		Debugger DTE.Debugger { get { throw Unsupported(); } }
		string DTE.Edition { get { throw Unsupported(); } }
	}

	/// <summary>
	/// The host's windows; only the toolbox window can be had.
	/// </summary>
	public class WindowList : Windows
	{
		private readonly ToolBoxWindow toolBoxWindow;

		internal WindowList(ToolBoxWindow toolBoxWindow)
		{
			this.toolBoxWindow = toolBoxWindow;
		}

		public Window Item(object index)
		{
			// Only the toolbox window kind is accepted. Visual Studio's Windows.Item also takes a
			// 1-based number or the kind of any other window; those throw ArgumentException here.
			if (string.Equals(index as string, Constants.vsWindowKindToolbox, StringComparison.OrdinalIgnoreCase))
			{
				return toolBoxWindow;
			}
			throw new ArgumentException("No window " + index + " in the Visual Studio 2003 stand-in.", "index");
		}

		IEnumerator Windows.GetEnumerator() { throw Dte.Unsupported(); }
		IEnumerator IEnumerable.GetEnumerator() { throw Dte.Unsupported(); }
		int Windows.Count { get { throw Dte.Unsupported(); } }
		DTE Windows.DTE { get { throw Dte.Unsupported(); } }
		DTE Windows.Parent { get { throw Dte.Unsupported(); } }
		Window Windows.CreateToolWindow(AddIn AddInInst, string ProgID, string Caption, string GuidPosition, ref object DocObj) { throw Dte.Unsupported(); }
		Window Windows.CreateLinkedWindowFrame(Window Window1, Window Window2, vsLinkedWindowType Link) { throw Dte.Unsupported(); }
	}

	/// <summary>
	/// The toolbox window; its Object is the toolbox.
	/// </summary>
	public class ToolBoxWindow : Window
	{
		private readonly Dte dte;
		private readonly Box toolBox;

		internal ToolBoxWindow(Dte dte)
		{
			this.dte = dte;
			toolBox = new Box();
		}

		/// <summary>
		/// Setting Visible only stores the value. Nothing is shown or hidden, unlike in Visual
		/// Studio.
		/// </summary>
		public bool Visible { get; set; }

		/// <summary>
		/// The toolbox.
		/// </summary>
		public object Object { get { return toolBox; } }
		public DTE DTE { get { return dte; } }

		void Window.SetFocus() { throw Dte.Unsupported(); }
		void Window.SetKind(vsWindowType eKind) { throw Dte.Unsupported(); }
		void Window.Detach() { throw Dte.Unsupported(); }
		void Window.Attach(IntPtr lWindowHandle) { throw Dte.Unsupported(); }
		void Window.Activate() { throw Dte.Unsupported(); }
		void Window.Close(vsSaveChanges SaveChanges) { throw Dte.Unsupported(); }
		void Window.SetSelectionContainer(ref object[] Objects) { throw Dte.Unsupported(); }
		void Window.SetTabPicture(object Picture) { throw Dte.Unsupported(); }
		Windows Window.Collection { get { throw Dte.Unsupported(); } }
		int Window.Left { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		int Window.Top { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		int Window.Width { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		int Window.Height { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		vsWindowState Window.WindowState { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		vsWindowType Window.Type { get { throw Dte.Unsupported(); } }
		LinkedWindows Window.LinkedWindows { get { throw Dte.Unsupported(); } }
		Window Window.LinkedWindowFrame { get { throw Dte.Unsupported(); } }
		IntPtr Window.HWnd { get { throw Dte.Unsupported(); } }
		string Window.Kind { get { throw Dte.Unsupported(); } }
		string Window.ObjectKind { get { throw Dte.Unsupported(); } }
		object Window.get_DocumentData(string bstrWhichData) { throw Dte.Unsupported(); }
		ProjectItem Window.ProjectItem { get { throw Dte.Unsupported(); } }
		Project Window.Project { get { throw Dte.Unsupported(); } }
		Document Window.Document { get { throw Dte.Unsupported(); } }
		object Window.Selection { get { throw Dte.Unsupported(); } }
		bool Window.Linkable { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		string Window.Caption { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		bool Window.IsFloating { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		bool Window.AutoHides { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		ContextAttributes Window.ContextAttributes { get { throw Dte.Unsupported(); } }
	}

	/// <summary>
	/// The toolbox: its tabs, and the one last activated.
	/// </summary>
	public class Box : ToolBox
	{
		private readonly TabList tabs;
		internal Tab ActiveTab;

		internal Box()
		{
			tabs = new TabList(this);
		}

		public ToolBoxTabs ToolBoxTabs { get { return tabs; } }

		DTE ToolBox.DTE { get { throw Dte.Unsupported(); } }
		Window ToolBox.Parent { get { throw Dte.Unsupported(); } }
		/// <summary>
		/// Reading ActiveTab through the ToolBox interface throws here, though Visual Studio
		/// returns the active tab. Tab.Activate and Tab.Delete only update the internal ActiveTab
		/// field.
		/// </summary>
		ToolBoxTab ToolBox.ActiveTab { get { throw Dte.Unsupported(); } }
	}

	public class TabList : ToolBoxTabs
	{
		internal readonly Box ToolBox;
		internal readonly ArrayList Tabs = new ArrayList();

		internal TabList(Box toolBox)
		{
			ToolBox = toolBox;
		}

		/// <summary>
		/// Enumerates a copy, so a tab can be deleted while the tabs are walked.
		/// </summary>
		public IEnumerator GetEnumerator() { return ((ArrayList)Tabs.Clone()).GetEnumerator(); }

		/// <summary>
		/// A new tab holds the Pointer item, as every toolbox tab does.
		/// </summary>
		public ToolBoxTab Add(string Name)
		{
			Tab tab = new Tab(this, Name);
			tab.Items.Entries.Add(new Item(tab.Items, "Pointer"));
			Tabs.Add(tab);
			return tab;
		}

		ToolBoxTab ToolBoxTabs.Item(object index) { throw Dte.Unsupported(); }
		DTE ToolBoxTabs.DTE { get { throw Dte.Unsupported(); } }
		ToolBox ToolBoxTabs.Parent { get { throw Dte.Unsupported(); } }
		int ToolBoxTabs.Count { get { throw Dte.Unsupported(); } }
	}

	public class Tab : ToolBoxTab
	{
		private readonly TabList tabs;
		internal readonly ItemList Items;

		internal Tab(TabList tabs, string name)
		{
			this.tabs = tabs;
			Name = name;
			Items = new ItemList();
		}

		public string Name { get; set; }
		public ToolBoxItems ToolBoxItems { get { return Items; } }

		public void Activate() { tabs.ToolBox.ActiveTab = this; }

		public void Delete()
		{
			tabs.Tabs.Remove(this);
			if (tabs.ToolBox.ActiveTab == this)
			{
				tabs.ToolBox.ActiveTab = null;
			}
		}

		ToolBoxTabs ToolBoxTab.Collection { get { throw Dte.Unsupported(); } }
		DTE ToolBoxTab.DTE { get { throw Dte.Unsupported(); } }
		bool ToolBoxTab.ListView { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
	}

	public class ItemList : ToolBoxItems
	{
		internal readonly ArrayList Entries = new ArrayList();
		internal Item Selected;

		/// <summary>
		/// Indexes start at 1.
		/// </summary>
		public ToolBoxItem Item(object index)
		{
			return (ToolBoxItem)Entries[Convert.ToInt32(index) - 1];
		}

		/// <summary>
		/// Loads the assembly at Data and adds an item for each public component type in it. Gives
		/// the first item added, or null when the assembly holds no component; a file that can't
		/// be loaded throws.
		/// </summary>
		public ToolBoxItem Add(string Name, object Data, vsToolBoxItemFormat Format)
		{
			// Name is not used: each item is named after its component type.
			if (Format != vsToolBoxItemFormat.vsToolBoxItemFormatDotNETComponent)
			{
				// Visual Studio also adds text, HTML and bitmap items. Here, every format except a
				// .NET component throws NotSupportedException.
				throw Dte.Unsupported();
			}
			Assembly assembly = Assembly.LoadFrom((string)Data);
			ToolBoxItem first = null;
			foreach (Type type in assembly.GetExportedTypes())
			{
				if (type.IsClass && !type.IsAbstract && typeof(IComponent).IsAssignableFrom(type))
				{
					Item item = new Item(this, type.Name);
					Entries.Add(item);
					if (first == null)
					{
						first = item;
					}
				}
			}
			return first;
		}

		IEnumerator ToolBoxItems.GetEnumerator() { throw Dte.Unsupported(); }
		IEnumerator IEnumerable.GetEnumerator() { throw Dte.Unsupported(); }
		ToolBoxTab ToolBoxItems.Parent { get { throw Dte.Unsupported(); } }
		DTE ToolBoxItems.DTE { get { throw Dte.Unsupported(); } }
		int ToolBoxItems.Count { get { throw Dte.Unsupported(); } }
		ToolBoxItem ToolBoxItems.SelectedItem { get { throw Dte.Unsupported(); } }
	}

	public class Item : ToolBoxItem
	{
		private readonly ItemList items;

		internal Item(ItemList items, string name)
		{
			this.items = items;
			Name = name;
		}

		internal readonly string Name;

		public void Select() { items.Selected = this; }

		void ToolBoxItem.Delete() { throw Dte.Unsupported(); }
		string ToolBoxItem.Name { get { throw Dte.Unsupported(); } set { throw Dte.Unsupported(); } }
		ToolBoxItems ToolBoxItem.Collection { get { throw Dte.Unsupported(); } }
		DTE ToolBoxItem.DTE { get { throw Dte.Unsupported(); } }
	}
}
