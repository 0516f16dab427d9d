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
			// Controls.Find refuses an empty name; no control has one.
			Control[] Found = string.IsNullOrEmpty(ControlName) ? new Control[0] : Container.Controls.Find(ControlName, true);
			return Found.Length == 0 ? null : Found[0];
		}
	}
}
