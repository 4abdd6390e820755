using System;
using System.CodeDom.Compiler;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.ApplicationServices;
using Microsoft.VisualBasic.CompilerServices;
using System.Windows.Forms;

namespace DoriosG.My
{
	[EditorBrowsable(EditorBrowsableState.Never), GeneratedCode("MyTemplate", "10.0.0.0")]
	internal class MyApplication : WindowsFormsApplicationBase
	{
		[DllImport("user32.dll", EntryPoint = "SetProcessDPIAware", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		private static extern bool SetProcessDPIAware();

		private static List<WeakReference> __ENCList = new List<WeakReference>();

		[DebuggerNonUserCode]
		private static void __ENCAddToList(object value)
		{
			lock (__ENCList)
			{
				if (__ENCList.Count == __ENCList.Capacity)
				{
					int i = 0;
					for (int j = 0; j < __ENCList.Count; j++)
					{
						WeakReference item = __ENCList[j];
						if (item.IsAlive)
						{
							if (j != i)
							{
								__ENCList[i] = __ENCList[j];
							}
							i++;
						}
					}
					__ENCList.RemoveRange(i, __ENCList.Count - i);
					__ENCList.Capacity = __ENCList.Count;
				}

				__ENCList.Add(new WeakReference(value));
			}
		}

		[DebuggerHidden]
		[MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
		[STAThread]
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal static void Main(string[] Args)
		{
			System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(UseCompatibleTextRendering);
			MyProject.Application.Run(Args);
		}

		private void MyApplication_Startup(object sender, StartupEventArgs e)
		{
		}
		private void MyApplication_UnhandledException(object sender, Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs e)
		{
			VBAll.SystemError(e.Exception);
			e.ExitApplication = false;
		}

		[DebuggerStepThrough]
		public MyApplication() : base(AuthenticationMode.Windows)
		{
			this.UnhandledException += MyApplication_UnhandledException;
			this.Startup += MyApplication_Startup;
			__ENCAddToList(this);
			IsSingleInstance = false;
			EnableVisualStyles = true;
			SaveMySettingsOnExit = true;
			ShutdownStyle = ShutdownMode.AfterMainFormCloses;
		}

		[DebuggerStepThrough]
		protected override void OnCreateMainForm()
		{
			this.MainForm = MyProject.Forms.FormMain;
		}
	}
}
