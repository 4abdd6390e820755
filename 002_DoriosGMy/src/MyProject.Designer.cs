using System;
using System.CodeDom.Compiler;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Diagnostics;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.ApplicationServices;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.MyServices;

namespace DoriosG.My
{
	[StandardModule, HideModuleName, GeneratedCode("MyTemplate", "10.0.0.0")]
	internal sealed class MyProject
	{
		private readonly static ThreadSafeObjectProvider<MyComputer> m_ComputerObjectProvider = new ThreadSafeObjectProvider<MyComputer>();

		[HelpKeyword("My.Computer")]
		internal static MyComputer Computer
		{
			[DebuggerHidden]
			get
			{
				return m_ComputerObjectProvider.GetInstance;
			}
		}

		private readonly static ThreadSafeObjectProvider<MyApplication> m_AppObjectProvider = new ThreadSafeObjectProvider<MyApplication>();

		[HelpKeyword("My.Application")]
		internal static MyApplication Application
		{
			[DebuggerHidden]
			get
			{
				return m_AppObjectProvider.GetInstance;
			}
		}

		private readonly static ThreadSafeObjectProvider<User> m_UserObjectProvider = new ThreadSafeObjectProvider<User>();

		[HelpKeyword("My.User")]
		internal static User User
		{
			[DebuggerHidden]
			get
			{
				return m_UserObjectProvider.GetInstance;
			}
		}

		private static ThreadSafeObjectProvider<MyForms> m_MyFormsObjectProvider = new ThreadSafeObjectProvider<MyForms>();

		[HelpKeyword("My.Forms")]
		internal static MyForms Forms
		{
			[DebuggerHidden]
			get
			{
				return m_MyFormsObjectProvider.GetInstance;
			}
		}

		private readonly static ThreadSafeObjectProvider<MyWebServices> m_MyWebServicesObjectProvider = new ThreadSafeObjectProvider<MyWebServices>();

		[HelpKeyword("My.WebServices")]
		internal static MyWebServices WebServices
		{
			[DebuggerHidden]
			get
			{
				return m_MyWebServicesObjectProvider.GetInstance;
			}
		}

		[MyGroupCollection("System.Windows.Forms.Form", "Create__Instance__", "Dispose__Instance__", "My.MyProject.Forms"), EditorBrowsable(EditorBrowsableState.Never)]
		internal sealed class MyForms
		{
			public FormChap m_FormChap;

			public FormDisp m_FormDisp;

			public FormFileNo m_FormFileNo;

			public FormFindCond m_FormFindCond;

			public FormFinding m_FormFinding;

			public FormFormula m_FormFormula;

			public FormFound m_FormFound;

			public FormInputChapName m_FormInputChapName;

			public FormInputFolder m_FormInputFolder;

			public FormInputSecName m_FormInputSecName;

			public FormMain m_FormMain;

			public FormNameList m_FormNameList;

			public FormPat m_FormPat;

			public FormPatAux m_FormPatAux;

			public FormPatEnd m_FormPatEnd;

			public FormPicLib m_FormPicLib;

			public FormProduct m_FormProduct;

			public FormReplace m_FormReplace;

			public FormSec m_FormSec;

			public FormSelectChap m_FormSelectChap;

			public FormSelectPNo m_FormSelectPNo;

			public FormSelectSec m_FormSelectSec;

			public FormSetDisplay m_FormSetDisplay;

			public FormSetPaper m_FormSetPaper;

			public FormSetText m_FormSetText;

			public FormVersion m_FormVersion;

			[ThreadStatic]
			private static Hashtable m_FormBeingCreated;

			public FormChap FormChap
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormChap = Create__Instance__<FormChap>(m_FormChap);
					return m_FormChap;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormChap)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormChap);
				}
			}

			public FormDisp FormDisp
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormDisp = Create__Instance__<FormDisp>(m_FormDisp);
					return m_FormDisp;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormDisp)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormDisp);
				}
			}

			public FormFileNo FormFileNo
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormFileNo = Create__Instance__<FormFileNo>(m_FormFileNo);
					return m_FormFileNo;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormFileNo)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormFileNo);
				}
			}

			public FormFindCond FormFindCond
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormFindCond = Create__Instance__<FormFindCond>(m_FormFindCond);
					return m_FormFindCond;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormFindCond)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormFindCond);
				}
			}

			public FormFinding FormFinding
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormFinding = Create__Instance__<FormFinding>(m_FormFinding);
					return m_FormFinding;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormFinding)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormFinding);
				}
			}

			public FormFormula FormFormula
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormFormula = Create__Instance__<FormFormula>(m_FormFormula);
					return m_FormFormula;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormFormula)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormFormula);
				}
			}

			public FormFound FormFound
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormFound = Create__Instance__<FormFound>(m_FormFound);
					return m_FormFound;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormFound)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormFound);
				}
			}

			public FormInputChapName FormInputChapName
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormInputChapName = Create__Instance__<FormInputChapName>(m_FormInputChapName);
					return m_FormInputChapName;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormInputChapName)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormInputChapName);
				}
			}

			public FormInputFolder FormInputFolder
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormInputFolder = Create__Instance__<FormInputFolder>(m_FormInputFolder);
					return m_FormInputFolder;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormInputFolder)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormInputFolder);
				}
			}

			public FormInputSecName FormInputSecName
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormInputSecName = Create__Instance__<FormInputSecName>(m_FormInputSecName);
					return m_FormInputSecName;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormInputSecName)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormInputSecName);
				}
			}

			public FormMain FormMain
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormMain = Create__Instance__<FormMain>(m_FormMain);
					return m_FormMain;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormMain)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormMain);
				}
			}

			public FormNameList FormNameList
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormNameList = Create__Instance__<FormNameList>(m_FormNameList);
					return m_FormNameList;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormNameList)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormNameList);
				}
			}

			public FormPat FormPat
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormPat = Create__Instance__<FormPat>(m_FormPat);
					return m_FormPat;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormPat)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormPat);
				}
			}

			public FormPatAux FormPatAux
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormPatAux = Create__Instance__<FormPatAux>(m_FormPatAux);
					return m_FormPatAux;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormPatAux)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormPatAux);
				}
			}

			public FormPatEnd FormPatEnd
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormPatEnd = Create__Instance__<FormPatEnd>(m_FormPatEnd);
					return m_FormPatEnd;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormPatEnd)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormPatEnd);
				}
			}

			public FormPicLib FormPicLib
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormPicLib = Create__Instance__<FormPicLib>(m_FormPicLib);
					return m_FormPicLib;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormPicLib)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormPicLib);
				}
			}

			public FormProduct FormProduct
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormProduct = Create__Instance__<FormProduct>(m_FormProduct);
					return m_FormProduct;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormProduct)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormProduct);
				}
			}

			public FormReplace FormReplace
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormReplace = Create__Instance__<FormReplace>(m_FormReplace);
					return m_FormReplace;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormReplace)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormReplace);
				}
			}

			public FormSec FormSec
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormSec = Create__Instance__<FormSec>(m_FormSec);
					return m_FormSec;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormSec)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormSec);
				}
			}

			public FormSelectChap FormSelectChap
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormSelectChap = Create__Instance__<FormSelectChap>(m_FormSelectChap);
					return m_FormSelectChap;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormSelectChap)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormSelectChap);
				}
			}

			public FormSelectPNo FormSelectPNo
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormSelectPNo = Create__Instance__<FormSelectPNo>(m_FormSelectPNo);
					return m_FormSelectPNo;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormSelectPNo)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormSelectPNo);
				}
			}

			public FormSelectSec FormSelectSec
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormSelectSec = Create__Instance__<FormSelectSec>(m_FormSelectSec);
					return m_FormSelectSec;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormSelectSec)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormSelectSec);
				}
			}

			public FormSetDisplay FormSetDisplay
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormSetDisplay = Create__Instance__<FormSetDisplay>(m_FormSetDisplay);
					return m_FormSetDisplay;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormSetDisplay)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormSetDisplay);
				}
			}

			public FormSetPaper FormSetPaper
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormSetPaper = Create__Instance__<FormSetPaper>(m_FormSetPaper);
					return m_FormSetPaper;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormSetPaper)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormSetPaper);
				}
			}

			public FormSetText FormSetText
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormSetText = Create__Instance__<FormSetText>(m_FormSetText);
					return m_FormSetText;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormSetText)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormSetText);
				}
			}

			public FormVersion FormVersion
			{
				[DebuggerNonUserCode]
				get
				{
					m_FormVersion = Create__Instance__<FormVersion>(m_FormVersion);
					return m_FormVersion;
				}
				[DebuggerNonUserCode]
				set
				{
					if (value == m_FormVersion)
						return;
					if (value != null)
						throw new ArgumentException("Property can only be set to Nothing");
					Dispose__Instance__(ref m_FormVersion);
				}
			}

			[DebuggerHidden]
			private static T Create__Instance__<T>(T Instance) where T : Form, new()
			{
				if (Instance == null || Instance.IsDisposed)
				{
					if (m_FormBeingCreated != null)
					{
						if (m_FormBeingCreated.ContainsKey(typeof(T)))
							throw new InvalidOperationException(Utils.GetResourceString("WinForms_RecursiveFormCreate"));
					}
					else
					{
						m_FormBeingCreated = new Hashtable();
					}

					m_FormBeingCreated.Add(typeof(T), null);
					try
					{
						return Activator.CreateInstance<T>();
					}
					catch (TargetInvocationException tex) when (tex.InnerException != null)
					{
						throw new InvalidOperationException(Utils.GetResourceString("WinForms_SeeInnerException", tex.InnerException.Message), tex.InnerException);
					}
					finally
					{
						m_FormBeingCreated.Remove(typeof(T));
					}
				}

				return Instance;
			}

			[DebuggerHidden]
			private void Dispose__Instance__<T>(ref T instance) where T : Form
			{
				instance.Dispose();
				instance = null;
			}

			[EditorBrowsable(EditorBrowsableState.Never)]
			[DebuggerHidden]
			public MyForms()
			{
			}

			[EditorBrowsable(EditorBrowsableState.Never)]
			public override bool Equals(object o) => base.Equals(o);

			[EditorBrowsable(EditorBrowsableState.Never)]
			public override int GetHashCode() => base.GetHashCode();

			[EditorBrowsable(EditorBrowsableState.Never)]
			internal new System.Type GetType() => typeof(MyForms);

			[EditorBrowsable(EditorBrowsableState.Never)]
			public override string ToString() => base.ToString();
		}

		[MyGroupCollection("System.Web.Services.Protocols.SoapHttpClientProtocol", "Create__Instance__", "Dispose__Instance__", ""), EditorBrowsable(EditorBrowsableState.Never)]
		internal sealed class MyWebServices
		{
			[EditorBrowsable(EditorBrowsableState.Never)]
			[DebuggerHidden]
			public override bool Equals(object o) => base.Equals(o);

			[DebuggerHidden]
			[EditorBrowsable(EditorBrowsableState.Never)]
			public override int GetHashCode() => base.GetHashCode();

			[DebuggerHidden]
			[EditorBrowsable(EditorBrowsableState.Never)]
			internal new System.Type GetType() => typeof(MyWebServices);

			[EditorBrowsable(EditorBrowsableState.Never)]
			[DebuggerHidden]
			public override string ToString() => base.ToString();

			[DebuggerHidden]
			private static T Create__Instance__<T>(T instance) where T : new()
			{
				if (instance == null)
				{
					return new T();
				}

				return instance;
			}

			[DebuggerHidden]
			private void Dispose__Instance__<T>(ref T instance)
			{
				instance = default(T);
			}

			[EditorBrowsable(EditorBrowsableState.Never)]
			[DebuggerHidden]
			public MyWebServices()
			{
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never), ComVisible(false)]
		internal sealed class ThreadSafeObjectProvider<T> where T : new()
		{
			[ThreadStatic]
			private static T m_ThreadStaticValue;

			internal T GetInstance
			{
				[DebuggerHidden]
				get
				{
					if (m_ThreadStaticValue == null)
						m_ThreadStaticValue = new T();

					return m_ThreadStaticValue;
				}
			}

			[DebuggerHidden]
			[EditorBrowsable(EditorBrowsableState.Never)]
			public ThreadSafeObjectProvider()
			{
			}
		}
	}
}
