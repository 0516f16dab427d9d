namespace StatikQuerschnittswerte.My
{
    using Microsoft.VisualBasic.ApplicationServices;

	[System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0")]
	internal class MyApplication : Microsoft.VisualBasic.ApplicationServices.ApplicationBase
	{
		[System.Diagnostics.DebuggerNonUserCodeAttribute()]
		public MyApplication()
		{
		}
	}
}
