namespace SteuerelementeVerwalten
{
	public class ValueMyTextBox
	{
		/// <summary>MyTextBox.InputTyp of a box whose value is set from an option button or list (EINGABE_PARA).</summary>
		public enum MyInputTypes
		{
			INPUT_CALC = 2
		}
	}
}
