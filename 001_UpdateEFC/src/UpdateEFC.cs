/*
 * Runs after installation finishes: if the OS name contains "Windows 7" and the digitizer reports
 * multi-input, it asks whether to add multi-touch support for the product. On Yes it opens a
 * download link through Process.Start, and if that call throws, it opens a second link instead.
 * TouchCapabilities supplies the touch check by querying GetSystemMetrics.
 */
using System.ComponentModel;
using System.Configuration.Install;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
namespace UpdateEFC
{
	[RunInstaller(true)]
	public class UpdateEFC : Installer
	{
		
		//Installer overrides Dispose to clean up the component list.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		// NOTE: The following procedure is required by the Component Designer
		// It can be modified using the Component Designer.  
		// Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			
		}
		
		private System.ComponentModel.IContainer components;
		
		public UpdateEFC()
		{
			// Subscribing here makes the touch prompt run only once the base install steps have
			// completed.
			base.AfterInstall += UpdateEFC_AfterInstall;
			InitializeComponent();
		}
		
		private void UpdateEFC_AfterInstall(object sender, InstallEventArgs e)
		{
			string osName = My.MyProject.Computer.Info.OSFullName;
			// A plain substring test on the full OS name, so any other Windows version skips the
			// prompt entirely.
			if (osName.Contains("Windows 7"))
			{
				if (TouchCapabilities.HasMultiTouch)
				{
					if (Interaction.MsgBox("Do you want to install Multi Touch functionality for Easy Flyer Creator?", MsgBoxStyle.Question | MsgBoxStyle.YesNo, "Easy Flyer Creator 3.0") == MsgBoxResult.Yes)
					{
						try
						{
                            Process.Start(@"http://downloads.example/Downloads/click_counter.aspx");
						}
						catch (Exception ex)
						{
                            // Records the exception in the Visual Basic project error state while
                            // the fallback link is started, then clears it.
                            ProjectData.SetProjectError(ex);
                            Process.Start(@"http://downloads.example/Downloads/MultiTouch_Update.exe");
							ProjectData.ClearProjectError();
						}
					}
				}
			}
		}
		
	}
	sealed internal class TouchCapabilities
	{
		[DllImport("User32", EntryPoint = "GetSystemMetrics")]
		private static extern int GetSystemMetrics(int nIndex);
		
		const int SM_DIGITIZER = 94;
		
		private TouchCapabilities()
		{
		}
		
		[Flags()]
		private enum TouchMetrics
		{
			IntegratedTouch = 1,
			ExternalTouch = 2,
			IntegratedPen = 4,
			ExternalPen = 8,
			MultiInput = 64,
			StackReady = 128
		}
		
		public static bool HasMultiTouch
		{
			get
			{
				// Bit 64 is MultiInput in TouchMetrics, so a digitizer reporting only
				// IntegratedTouch (value 1) returns false.
				return (GetSystemMetrics(SM_DIGITIZER) & 64) != 0;
			}
		}
	}
	
}
