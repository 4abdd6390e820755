using System;
using System.Windows.Forms;

namespace DoriosG
{
	internal static class VBAll
	{
		// Reports an unexpected error to the user and returns, as VBAll.SystemError does in VelviZo and DoriosE.
		public static void SystemError(Exception ex)
		{
			MessageBox.Show("予期しないエラーが発生しました。" + Environment.NewLine + ex.Message,
				My.MyProject.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error);
		}
	}
}
