using System;
using System.CodeDom.Compiler;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Threading;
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
			object SyncObject = __ENCList;
			bool lockTaken = false;
			try
			{
				Monitor.Enter(SyncObject, ref lockTaken);
				if (__ENCList.Count == __ENCList.Capacity)
				{
					int i = 0;
					int num = __ENCList.Count - 1;
					int num2 = i;
					while (num2 <= num)
					{
						WeakReference item = __ENCList[num2];
						if (item.IsAlive)
						{
							if (num2 != i)
							{
								__ENCList[i] = __ENCList[num2];
							}
							i++;
						}
						num2++;
					}
					__ENCList.RemoveRange(i, __ENCList.Count - i);
					__ENCList.Capacity = __ENCList.Count;
				}

				__ENCList.Add(new WeakReference(RuntimeHelpers.GetObjectValue(value)));
			}
			finally
			{
				if (lockTaken)
				{
					Monitor.Exit(SyncObject);
				}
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
