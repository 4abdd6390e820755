// The forms that MyForms names. Nothing calls a member of them but their constructor, so each is
// a plain Form; FormMain carries the program's title.
using System.Windows.Forms;

namespace DoriosG
{
	public class FormChap : Form { }
	public class FormDisp : Form { }
	public class FormFileNo : Form { }
	public class FormFindCond : Form { }
	public class FormFinding : Form { }
	public class FormFormula : Form { }
	public class FormFound : Form { }
	public class FormInputChapName : Form { }
	public class FormInputFolder : Form { }
	public class FormInputSecName : Form { }
	public class FormMain : Form
	{
		public FormMain()
		{
			Text = "DoriosG";
		}
	}
	public class FormNameList : Form { }
	public class FormPat : Form { }
	public class FormPatAux : Form { }
	public class FormPatEnd : Form { }
	public class FormPicLib : Form { }
	public class FormProduct : Form { }
	public class FormReplace : Form { }
	public class FormSec : Form { }
	public class FormSelectChap : Form { }
	public class FormSelectPNo : Form { }
	public class FormSelectSec : Form { }
	public class FormSetDisplay : Form { }
	public class FormSetPaper : Form { }
	public class FormSetText : Form { }
	public class FormVersion : Form { }
}
