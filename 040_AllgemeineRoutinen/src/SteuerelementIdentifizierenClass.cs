using System.Windows.Forms;

namespace SteuerelementeIdentifizieren
{
	public class SteuerelementIdentifizierenClass
	{
		/// <summary>
		/// Finds the control of that name on the container or in any of its nested containers;
		/// null when there is none.
		/// </summary>
		public static Control Get_Control(Control Container, string ControlName)
		{
			Control[] Found = Container.Controls.Find(ControlName, true);
			return Found.Length == 0 ? null : Found[0];
		}
	}
}
