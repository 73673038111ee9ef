/*
 * Parses command-line switches into a list of install and uninstall tasks, then runs them in order
 * against a Visual Studio automation object while a progress form is shown. Main fills the static
 * task list and may turn logging on. A single ToolBoxVS2003 instance then creates the automation
 * object in its constructor, and Install and Uninstall reach their tab through FindTab. The log
 * writer and the progress form are static and shared. Install and Uninstall expect the progress
 * form to exist already, so Main shows it before running any task.
 */
using System;
using System.IO;
using System.Collections;
using Microsoft.Win32;
using System.Windows.Forms;
using EnvDTE;

namespace ToolBoxVS2003 
{
/// <summary>
/// Holds one parsed command: AssemblyPath is set only for installs, and IsUninstallation decides
/// whether Main calls Install or Uninstall.
/// </summary>
public sealed class Task
{
	public string AssemblyPath;
	public string ToolboxTab;
	public bool IsUninstallation;
}
public class ToolBoxVS2003 
{
	/// <summary>
	/// ProgID passed to CreateObject in the constructor to obtain the automation object.
	/// </summary>
	private const string VISUALSTUDIO2003 = "VisualStudio.DTE.7.1";
	private static ArrayList InstallTaskList = new ArrayList();
	/// <summary>
	/// Turned on by /id or /ud and never turned off again, so messages written before the first
	/// such switch are not logged.
	/// </summary>
	private static bool m_bLogInfo = false;
	/// <summary>
	/// Opened on first use by WriteLog and closed by Dispose or by the error paths in Main.
	/// </summary>
	private static StreamWriter m_LogFile;
	private static DisplayForm InstallProgressForm;
	private DTE dteObject;
	private bool disposed;

	/// <summary>
	/// Entry Point.
	/// </summary>
	/// <param name="args">Command Line arguments.</param>
	[STAThread]
	static void Main(string[] args) 
	{
		if ( args.Length == 0 )
		{
			MessageBox.Show(	"Visual Studio 2003 Toolbox Installer\r\n" + 
								"This utility requires parameters to make changes to the toolbox.  " +
								"Use the following syntax:\r\n\r\n" +
								"ToolboxVS2003.exe /i assembly toolbox_tab [...]\r\n" +
								"ToolboxVS2003.exe /u toolbox_tab [...]\r\n\r\n" +
								"/i       Installs controls written for Desktop Framework 2.0 to the toolbox.\r\n" +
								"/u       Removes an entire Toolbox tab.\r\n" +
								"[...]    Multiple install commands can be appended to install/uninstall multiple controls at one time.\r\n\r\n" +
								"\"assembly\" is the absolute path to an assembly containing user controls.\r\n" +
								"\"toolbox_tab\" is the name of the Toolbox Tab where control should be installed.\r\n", 
								"Visual Studio 2003 Toolbox Installer", 
								MessageBoxButtons.OK, MessageBoxIcon.Information );
			return;
		}

		//Let's check the command line parameters
		try 
		{
			m_bLogInfo = false;

			Task objInstallTask = null;

			// Each switch uses up its own arguments by advancing iCounter inside its case: /i and
			// /id take two more, /u and /ud take one. For example, "/i a.dll Tab /u Old" yields an
			// install task followed by an uninstall task.
			for ( int iCounter = 0; iCounter < args.Length; iCounter++ )
			{
				string strParameter = args[ iCounter ].ToLower();

				switch ( strParameter )
				{
					case "/id":
					{
						// Set before WriteLog runs, so this task's own line is already logged.
						m_bLogInfo = true;

						//Install to toolbox
						objInstallTask = new Task();
						// A switch with too few arguments throws IndexOutOfRangeException here,
						// and the catch below reports it as a parse failure.
						objInstallTask.AssemblyPath = args[ iCounter + 1 ];
						objInstallTask.ToolboxTab = args[ iCounter + 2 ];

						InstallTaskList.Add( objInstallTask );

						WriteLog( string.Format( "New Task: Install {0} to {1}",  objInstallTask.AssemblyPath, objInstallTask.ToolboxTab ) );

						iCounter += 2;
						break;
					}

					case "/i":
					{
						//Install to toolbox
						objInstallTask = new Task();
						objInstallTask.AssemblyPath = args[ iCounter + 1 ];
						objInstallTask.ToolboxTab = args[ iCounter + 2 ];

						InstallTaskList.Add( objInstallTask );

						WriteLog( string.Format( "New Task: Install {0} to {1}",  objInstallTask.AssemblyPath, objInstallTask.ToolboxTab ) );

						iCounter += 2;
						break;
					}
			
					case "/ud":
					{
						m_bLogInfo = true;

						//Uninstall from toolbox
						objInstallTask = new Task();
						objInstallTask.IsUninstallation = true;
						objInstallTask.ToolboxTab = args[ iCounter + 1 ];

						InstallTaskList.Add( objInstallTask );

						WriteLog( string.Format( "New Task: Uninstall {0}", objInstallTask.ToolboxTab ) );

						iCounter ++;
						break;
					}

					case "/u":
					{
						//Uninstall from toolbox
						objInstallTask = new Task();
						objInstallTask.IsUninstallation = true;
						objInstallTask.ToolboxTab = args[ iCounter + 1 ];

						InstallTaskList.Add( objInstallTask );

						WriteLog( string.Format( "New Task: Uninstall {0}", objInstallTask.ToolboxTab ) );

						iCounter ++;
						break;
					}
			
					default:
					{
						//Badly formatted command line
						MessageBox.Show(	"An argument passed to the Toolbox utility could not be recognized.  Please " +
										"make sure that any parameters containing spaces are enclosed in quotes, and " +
										"that each command is followed by the right number of parameters. " +
										"(Bad command: " + strParameter + ")", 
										"Visual Studio 2003 Toolbox Installer", 
										MessageBoxButtons.OK, MessageBoxIcon.Error );
						// Closing the writer flushes whatever was logged before the unknown
						// argument.
						if ( m_LogFile != null ) { m_LogFile.Close(); m_LogFile = null; }
						return;
					}
				}
			}	
			WriteLog( "Command Line == Good" );
		}
		catch( Exception ex )
		{
			MessageBox.Show( ex.ToString(), "Unable to Parse the Command Line", MessageBoxButtons.OK, MessageBoxIcon.Warning );
			if ( m_LogFile != null ) { m_LogFile.Close(); m_LogFile = null; }
			return;
		}

		InstallProgressForm = new DisplayForm();
		// Five steps are reserved for each task. Install advances the bar twice and Uninstall
		// once, and the bar is filled once all tasks are done.
		InstallProgressForm.progressBar1.Maximum = InstallTaskList.Count * 5;
		InstallProgressForm.Show();
		// Lets the form paint before the long automation calls block the thread.
		Application.DoEvents();

		ToolBoxVS2003 objToolBox = new ToolBoxVS2003();
		// Tasks run in command-line order, and a failing task is logged inside Install or
		// Uninstall without stopping the rest.
		foreach ( Task objTask in InstallTaskList )
		{
			if ( objTask.IsUninstallation )
			{
				objToolBox.Uninstall( objTask.ToolboxTab );
			}
			else
			{
				objToolBox.Install( objTask.AssemblyPath, objTask.ToolboxTab );
			}
		}

		InstallProgressForm.progressBar1.Value = InstallProgressForm.progressBar1.Maximum;
		objToolBox.Dispose();
		// Forces a collection and runs pending finalizers before the progress form closes.
		GC.Collect();
		GC.WaitForPendingFinalizers();
		InstallProgressForm.Close();
	}

	/// <summary>
	/// If logging was enabled in the properties, this method will write a string to the log.
	/// </summary>
	/// <param name="par_message">The string to be written to the log.</param>
	private static void WriteLog( string par_message )
	{
		if ( m_bLogInfo )
		{
			// A relative path, so the log is created in the current working directory when the
			// first message is logged.
			if ( m_LogFile == null ) { m_LogFile = new StreamWriter( "AddAppToToolbox.log" ); }
			m_LogFile.WriteLine( par_message );
		}
	}

	/// <summary>
	/// Constructor.
	/// </summary>
	public ToolBoxVS2003()
	{
		// Activates the ProgID, as Type.GetTypeFromProgID does on Windows; unlike it, this also
		// runs under Mono.
		dteObject = (DTE)Microsoft.VisualBasic.Interaction.CreateObject( VISUALSTUDIO2003 );
	}

	/// <summary>
	/// Destructor.
	/// </summary>
	~ToolBoxVS2003()
	{
		// Both the finalizer and Main go through Dispose, and the disposed flag turns any second
		// call into a no-op.
		Dispose();
	}
	
	private void Dispose()
	{
		if ( !disposed )
		{
			GC.SuppressFinalize( this );
			disposed = true;
                
			if ( m_LogFile != null )
			{
				m_LogFile.Close();
				m_LogFile = null;
			}
		}
	}

	/// <summary>
	/// Installs an assembly to the toolbox.
	/// </summary>
	/// <param name="assemblyPath">The absolute path to the .dll containing the one or more controls.</param>
	/// <param name="toolboxTab">The name of the tab to install the controls into.</param>
	public void Install( string assemblyPath, string toolboxTab ) 
	{
		try
		{
			WriteLog( string.Format( "Installing {0} into tab {1}", assemblyPath, toolboxTab ) );
			Window window = dteObject.Windows.Item( Constants.vsWindowKindToolbox );
			ToolBoxTabs tabs = ((ToolBox)window.Object).ToolBoxTabs;
                
			// Creation is requested, so a missing tab is added before it is used.
			ToolBoxTab targetTab = FindTab( toolboxTab, true );
			InstallProgressForm.progressBar1.Value ++;
                
			// The toolbox window is made visible and the Properties window opened before the tab
			// is activated and its first item is selected.
			window.Visible = true;
			window.DTE.ExecuteCommand( "View.PropertiesWindow", "" );
                
			targetTab.Activate();
			targetTab.ToolBoxItems.Item(1).Select();
                
			// The item name is fixed, and the path is passed in the .NET component format. A null
			// result is only logged and is not treated as an error.
			ToolBoxItem item = targetTab.ToolBoxItems.Add( "myItem", assemblyPath, vsToolBoxItemFormat.vsToolBoxItemFormatDotNETComponent );
			if ( item == null )
			{
				WriteLog( string.Format( "Returned NULL for {0}", assemblyPath ) );
			}
			else
			{
				WriteLog( string.Format( "Successfully added {0}", assemblyPath ) );
			}
			// Skipped when any step above throws, so the bar then moves by fewer than two for this
			// task.
			InstallProgressForm.progressBar1.Value ++;
		}
		catch ( Exception ex )
		{
			// The exception is logged and not rethrown, so Main goes on to the next task.
			WriteLog( string.Format( "Exception while installing {0}: {1}", assemblyPath, ex.Message ) );
		}
	}

	/// <summary>
	/// Uninstalls a tab from the toolbox.
	/// </summary>
	/// <param name="toolboxTab">The name of the tab to uninstall it.</param>
	public void Uninstall( string toolboxTab )
	{
		try
		{
			WriteLog( string.Format( "Uninstalling {0}", toolboxTab ) );
			// Creation is off, so a tab that is missing comes back as null and is only logged.
			ToolBoxTab tab = FindTab( toolboxTab, false );
			if ( tab != null )
			{
				tab.Delete();
				WriteLog( string.Format( "{0} deleted", toolboxTab ) );
			}
			else
			{
				WriteLog( string.Format( "{0} tab not found", toolboxTab ) );
			}

			// Advances the bar whether or not the tab existed, but not when an exception was
			// thrown.
			InstallProgressForm.progressBar1.Value ++;
		}
		catch ( Exception ex )
		{
			WriteLog( string.Format( "Exception while uninstalling {0}:{1}", toolboxTab, ex.Message ) );
		}
	}
              
	private ToolBoxTab FindTab( string tabName, bool createIfNotFound ) 
	{
		Window window = dteObject.Windows.Item( Constants.vsWindowKindToolbox );
		ToolBoxTabs tabs = ((ToolBox)window.Object).ToolBoxTabs;
		ToolBoxTab tab = null;
                
		// Every tab is checked with no early exit, so when several tabs share the name the last
		// match is kept. The == comparison is ordinal and case-sensitive.
		foreach ( ToolBoxTab currentTb in tabs )
		{
			if ( currentTb.Name == tabName ) 
			{
				tab = currentTb;
				WriteLog( "Tab has been found" );
			}
		}

		// When no tab matched and creation is off, null is returned to the caller.
		if ( tab == null ) 
		{
			if ( createIfNotFound ) 
			{
				WriteLog( "Tab will be created" );
				tab = tabs.Add( tabName );
			}
		}

		return tab;
	}
}
}
