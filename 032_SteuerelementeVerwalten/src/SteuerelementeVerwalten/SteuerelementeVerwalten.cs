/*
 * Manages WinForms input controls on a form: it fills and selects combo box items from a
 * pipe-separated list, checks radio buttons by name and bolds the checked one, and validates
 * numeric text boxes. TextBoxVerwaltung is driven by text box events. Enter colors and selects the
 * box, KeyPress swaps the alternate decimal character, and Change and Leave run
 * Check_InputTextBox, which stores an error code on the box; Leave also reformats numbers. Each
 * step is logged to CheckInput.txt. Error codes double as keys for language-specific messages read
 * from a database, and ValueForControl routes a stored value to the radio button or combo box
 * named in a text box's Tag.
 */
using Microsoft.VisualBasic;
using MyControls;
using MyDBCom;
using StructurenDefinieren;
using SteuerelementeIdentifizieren;
using System;
using System.IO;
using System.Data;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace SteuerelementeVerwalten
{
	public class ComboBoxVerwalten
	{
		private DBCommands _DBCom;

		private Spracheinstellungen _Sprache;

		public DBCommands DBCom
		{
			get
			{
				return this._DBCom;
			}
			set
			{
				this._DBCom = value;
			}
		}

		public Spracheinstellungen Sprache
		{
			get
			{
				return this._Sprache;
			}
			set
			{
				this._Sprache = value;
			}
		}

		public static void set_ListIndexOfComboBox(string ComboBoxName, int IndexNr, Form CurCalModul_CurForm)
		{
			// An index of -2 leaves the control untouched.
			if (IndexNr == -2)
			{
				return;
			}
			Control CurControl = SteuerelementIdentifizierenClass.Get_Control(CurCalModul_CurForm, ComboBoxName);
			if (CurControl is ComboBox)
			{
				ComboBox CurComboBox = (ComboBox)CurControl;
				// An index past the last item is ignored. -1 is passed through and clears the
				// selection.
				if ((CurComboBox.Items.Count - 1 < IndexNr))
				{
					return;
				}
				CurComboBox.SelectedIndex = IndexNr;
			}
			else if (CurControl is CheckBox)
			{
				CheckBox CurCheckBox = (CheckBox)CurControl;
				// For a check box the index acts as a flag: 0 unchecks it, and any other value
				// checks it.
				if (IndexNr == 0)
				{
					CurCheckBox.Checked = false;
				}
				else
				{
					CurCheckBox.Checked = true;
				}
			}
		}

		public static void set_ListContent(ComboBox CurCBox, string ItemList)
		{
			// ItemList holds the items separated by "|", and the segment after the last "|" is the
			// index to select. Example "A|B|C|1": items A, B and C are added, Position ends at 7,
			// Right(ItemList, 1) gives "1", and B is selected.
			CurCBox.Items.Clear();
			int Position = 1;
			int NewPosition = Strings.InStr(ItemList, "|", CompareMethod.Binary);
			
		    while (NewPosition != 0)
		    {
				// Strings.Mid is 1-based, so the first item is Mid(ItemList, 1, 2 - 1) = "A".
				CurCBox.Items.Add(Strings.Mid(ItemList, Position, NewPosition - Position));
				Position = NewPosition + 1;
				NewPosition = Strings.InStr(Position, ItemList, "|", CompareMethod.Binary);
		    }
			
			CurCBox.SelectedIndex = Conversions.ToInteger(Strings.Right(ItemList, Strings.Len(ItemList) - Position + 1));
			return;
		}

		public string ItemListForComboBox(string ListKey)
		{
			// The list is looked up by key in the current input language.
			return this.DBCom.get_ItemListForComboBox(ListKey, this.Sprache.LandesKennungInput);
		}
	}

	public class RadioButtonsVerwalten
	{
		public static void set_ActivRadioButton(string optName, Form CurCalModul_CurForm)
		{
			Control CurControl = SteuerelementIdentifizierenClass.Get_Control(CurCalModul_CurForm, optName);
			// A missing control or one that is not a radio button is skipped silently.
			if (Information.IsNothing(CurControl) || ! (CurControl is RadioButton))
			{
				return;
			}
			RadioButton radioButton = (RadioButton)CurControl;
			radioButton.Checked = true;
		}

		/// <summary>
		/// Depth-first search that compares names only on leaf controls, with a case-sensitive
		/// comparison. It checks the first matching radio button and stops there.
		/// </summary>
		private static bool search_RadioButtonForActivating(Control CurControl, string NameOfSearchedControl)
		{
			if (CurControl.Controls.Count == 0)
			{
				if (Operators.CompareString(CurControl.Name, NameOfSearchedControl, false) == 0 && CurControl is RadioButton)
				{
					RadioButton CurButton = (RadioButton)CurControl;
					CurButton.Checked = true;
				    return true;
				}
				                
				return false;
			}
			
		    foreach (Control CurItemInCurControlsColl in CurControl.Controls)
			{
				if (search_RadioButtonForActivating(CurItemInCurControlsColl, NameOfSearchedControl))
				{
					return true;
				}
			}
			
		    return false;
		}

		public static RadioButton SelectedRadioButton(Control GrpControl)
		{
			// Only direct children of GrpControl are inspected, so radio buttons inside nested
			// containers are not found. Returns null when none is checked.
			RadioButton setRadioButton = default(RadioButton);
			foreach (Control CurCon in GrpControl.Controls)
			{
				if (CurCon is RadioButton)
				{
					RadioButton CurButton = (RadioButton)CurCon;
					if (CurButton.Checked)
					{
						setRadioButton = CurButton;
					    return setRadioButton;
					}
				}
			}
			
			return setRadioButton;
		}

		private static void DeactivateAllRadioButtons(Control GrpControl)
		{
		    foreach (Control CurCon in GrpControl.Controls)
			{
				if (CurCon is RadioButton)
				{
					RadioButton CurButton = (RadioButton)CurCon;
					CurButton.Checked = false;
				}
			}
		}

		/// <summary>
		/// Shows the checked button in bold and an unchecked one in regular weight.
		/// </summary>
		public static void RadioButtonCheckedChanced(RadioButton RB)
		{
			set_FontSelectedControl(RB, RB.Checked);
		}

		public static void set_FontSelectedControl(Control CurCon, bool fBold)
		{
			string FontName = CurCon.Font.Name;
			float FontSize = CurCon.Font.Size;
            FontStyle FStyle;

            // Italic is kept and only bold is switched. Underline and strikeout are not carried
            // over to the new font.
            if(CurCon.Font.Italic)
                if (fBold)
                    FStyle = FontStyle.Bold | FontStyle.Italic;
                else
                    FStyle = FontStyle.Italic;
            else
                if (fBold)
                    FStyle = FontStyle.Bold;
                else
                    FStyle = FontStyle.Regular;

			CurCon.Font = new Font(FontName, FontSize, FStyle);
		}
	}

	public class TextBoxVerwaltung
	{
		public const int EINGABE_ZAHL = 0;
		public const int EINGABE_TEXT = 1;
		public const int EINGABE_PARA = 2;
		public const int ERR_TBOX_NONE = 0;
		public const int ERR_TBOX_TYP = 1;
		public const int ERR_TBOX_DEF = 2;
		public const int ERR_TBOX_INPUTISMISSING = 3;
		private const int TBOX_CHANGE = 0;
		private const int TBOX_LEAVE = 1;

		/// <summary>
		/// Result of the last Check_InputTextBox call, one of the ERR_TBOX_ codes.
		/// </summary>
		public int ERR_TBox;

		/// <summary>
		/// Set to TBOX_CHANGE or TBOX_LEAVE just before Check_InputTextBox runs.
		/// </summary>
		private int CurEvent;

		/// <summary>
		/// True when the box was entered with the left mouse button held; consumed by the next
		/// click.
		/// </summary>
		private bool CursorClickEntry;

		private MyTextBox CurTextBox;

		private StreamWriter StreamInput;

		private DBCommands _DBCom;

		private Spracheinstellungen _Sprache;

		private char _OpositDecimalChar;

		private char _DecimalChar;

		private Color _ActivatedButtonColor;

		public TextBoxVerwaltung()
		{
            
			// Creates or overwrites CheckInput.txt in the working directory and keeps it open for
			// the object's lifetime. Other readers are allowed. AutoFlush writes each log line at
			// once.
			StreamInput = new StreamWriter(new FileStream("CheckInput.txt", FileMode.Create, FileAccess.Write, FileShare.ReadWrite));
			StreamInput.AutoFlush = true;
        }

		public DBCommands DBCom
		{
			get
			{
				return this._DBCom;
			}
			set
			{
				this._DBCom = value;
			}
		}

		public Spracheinstellungen Sprache
		{
			get
			{
				return this._Sprache;
			}
			set
			{
				this._Sprache = value;
			}
		}

		public char OpositDecimalChar
		{
			get
			{
				return this._OpositDecimalChar;
			}
			set
			{
				this._OpositDecimalChar = value;
			}
		}

		public char DecimalChar
		{
			get
			{
				return this._DecimalChar;
			}
			set
			{
				this._DecimalChar = value;
			}
		}

		public Color ActivatedButtonColor
		{
			get
			{
				return this._ActivatedButtonColor;
			}
			set
			{
				this._ActivatedButtonColor = value;
			}
		}

		public static float ValSng(string CurText)
		{
			int PosOfDecimalChar;
			string Dezimalvorkomma = "0";
			string Dezimalnachkomma = "0";

			// An empty string passes IsSngNumeric and still ends up as 0.
			if (!SteuerelementeVerwalten.TextBoxVerwaltung.IsSngNumeric(CurText))
			{
               return 0.0F;
			}

			PosOfDecimalChar = Strings.InStr(CurText, ".", CompareMethod.Binary);
			
			// Splits at "." and converts each side separately. Example "-1.5": integer part "-1",
			// fraction "5" becomes 5 / 10^1 = 0.5. Because the text starts with "-", the result is
			// -1 - 0.5 = -1.5.
			if (PosOfDecimalChar == 0 & Versioned.IsNumeric(CurText))
			{
				Dezimalvorkomma = CurText;
			}
			else if (PosOfDecimalChar > 1)
			{
				Dezimalvorkomma = Strings.Mid(CurText, 1, PosOfDecimalChar - 1);
				// A bare sign before the point, as in "-.5", gives integer part 0, so "-.5" yields
				// 0 - 0.5 = -0.5. ".5" has the point at position 1, so it keeps the default "0"
				// and yields 0.5.
				if (Dezimalvorkomma == "-" || Dezimalvorkomma == "+")
				{
					Dezimalvorkomma = "0";
				}
			}

			if (! Versioned.IsNumeric(Dezimalvorkomma))
			{
				return 0.0F;
			}

			if (PosOfDecimalChar > 0 & Strings.Len(CurText) > PosOfDecimalChar)
			{
				Dezimalnachkomma = Strings.Mid(CurText, PosOfDecimalChar+1, Strings.Len(CurText) - PosOfDecimalChar);
			}

			if (! Versioned.IsNumeric(Dezimalnachkomma))
			{
				return 0.0F;
			}

			double Vorkommawert = Conversion.Val(Dezimalvorkomma);
			double Nachkommawert = Conversion.Val(Dezimalnachkomma) / Math.Pow(10.0, Strings.Len(Dezimalnachkomma));
			if (Operators.CompareString(Strings.Left(CurText, 1), "-", false) == 0)
			{
				return (float) (Vorkommawert - Nachkommawert);
			}

			return (float) (Vorkommawert + Nachkommawert);
		}

		public static bool IsSngNumeric(string CurText)
		{
            int I;
			bool ExistDecimalChar = false;
			string PropText;

			int LastIndex = Strings.Len(CurText);
			// Accepts only digits, at most one ".", and a sign as the first character. A comma is
			// rejected, so input must use "." as the decimal character.
			for (I = 1; I <= LastIndex; I++)
			{
				PropText = Strings.Mid(CurText, I, 1);
				if (Operators.CompareString(PropText, ".", false) == 0)
				{
					if (ExistDecimalChar)
					{
						return false;
					}
                    ExistDecimalChar = true;
                }
				else if (Operators.CompareString(PropText, "-", false) == 0 || Operators.CompareString(PropText, "+", false)  == 0)
				{
					if (I > 1)
					{
						return false;
					}
				}
				else if (! char.IsDigit(Conversions.ToChar(Strings.Mid(CurText, I, 1))))
				{
					return false;
				}
			}
            
			return true;
		}

		public void TextBoxesKeySend(object sender, KeyPressEventArgs e)
		{
			MyTextBox CurTo = (MyTextBox)sender;
			StreamInput.WriteLine("Tastenanschlag >>" + e.KeyChar + "<<");
			StreamInput.WriteLine("--------------------------------------------------------------------");

			// Replaces the alternate decimal key with DecimalChar at the caret. Handled suppresses
			// the original keystroke. Example: with ',' as the alternate and '.' as DecimalChar,
			// typing ',' inserts '.'.
			if (e.KeyChar == this.OpositDecimalChar)
			{
				e.Handled = true;
				CurTo.SelectedText = Conversions.ToString(this.DecimalChar);
			}
		}

		public void TextBoxesChange(MyTextBox TBox)
		{
			// CurEvent is TBOX_CHANGE for a change and TBOX_LEAVE for a leave. Check_InputTextBox
			// only rewrites the text on leave, so typing is never reformatted halfway through.
			this.CurEvent = TBOX_CHANGE;
			StreamInput.WriteLine(TBox.Name);
			StreamInput.WriteLine("TextBoxesChange vor CHECK  >>" + TBox.Text + "<<");
			this.Check_InputTextBox(TBox);
			StreamInput.WriteLine("TextBoxesChange nach CHECK >>" + TBox.Text + "<<");
			StreamInput.WriteLine("--------------------------------------------------------------------");
		}

		public void TextBoxesClick(object sender, EventArgs e)
		{
			MyTextBox CurTo = (MyTextBox)sender;
			// The selection made on a click entry is redone here because the click would otherwise
			// move the caret. The flag is then cleared, so later clicks during the same visit
			// place the caret normally.
			if (CursorClickEntry)
			{
				CurTo.SelectAll();
				CurTo.BackColor = this.ActivatedButtonColor;
			}
			CursorClickEntry = false;
		}

		public void TextBoxesEnter(MyTextBox TBox)
		{
			// Control.MouseButtons is read at entry to tell a click from keyboard focus.
			if (Control.MouseButtons == MouseButtons.Left)
			{
				CursorClickEntry = true;
			}
			else
			{
				CursorClickEntry = false;
			}
			CurTextBox = TBox;
			TBox.SelectAll();
			TBox.BackColor = this.ActivatedButtonColor;
		}

		public void TextBoxesLeave(MyTextBox TBox)
		{
			// A value typed as ".5" becomes "0.5" before the check.
			if (Operators.CompareString(TBox.Text, "", false) != 0 && Operators.CompareString(Strings.Left(TBox.Text, 1), ".", false)  == 0 & TextBoxVerwaltung.IsSngNumeric(Strings.Right(TBox.Text, Strings.Len(TBox.Text) - 1)))
			{
				TBox.Text = "0" + TBox.Text;
			}
			TBox.BackColor = Color.FromArgb(255,255,255);
			// Marks this check as a leave, so Check_InputTextBox may rewrite the text.
			CurEvent = TBOX_LEAVE;
			StreamInput.WriteLine(TBox.Name);
			StreamInput.WriteLine("TextBoxesLeave vor CHECK  >>" + TBox.Text + "<<");
			this.Check_InputTextBox(TBox);
			StreamInput.WriteLine("TextBoxesLeave nach CHECK >>" + TBox.Text + "<<");
			StreamInput.WriteLine("--------------------------------------------------------------------");
		}

		public bool check_IfIndexGrpIsOK(int CurGrp, object CurColOfmyTextBoxes)
		{
            int I;
			MyTextBox CurTextBox;
			
			// The collection is late-bound through Count and Item, with 0-based indexes. An empty
			// collection gives LastIndex -1 and the result true.
			int LastIndex = Conversions.ToInteger(Operators.SubtractObject(NewLateBinding.LateGet(CurColOfmyTextBoxes, null, "Count", new object[]{}, null, null, null), 1));
			for (I = 0; I <= LastIndex; I++)
			{
				CurTextBox = (MyTextBox)NewLateBinding.LateGet(CurColOfmyTextBoxes, null, "Item", new object[]{I}, null, null, null);
				// One box in the group with a nonzero ErrorNr makes the whole group invalid.
				if (CurTextBox.GrpIndex == CurGrp & ! (CurTextBox.ErrorNr == 0))
				{
                    return false;
				}
			}

			return true;
		}

		public void Check_InputTextBox(MyTextBox TBox)
		{
			double CurVal;
            // A required field that is empty counts as missing. An optional empty number field
            // is valid.
            if (TBox.MustInput & Operators.CompareString(TBox.Text, "", false) == 0)
			{
				ERR_TBox = ERR_TBOX_INPUTISMISSING;
			}
			else
			{
				if (TBox.InputTyp == EINGABE_ZAHL)
				{
					if (Operators.CompareString(TBox.Text, "", false) == 0)
					{
						ERR_TBox = ERR_TBOX_NONE;
					}
					else if (TextBoxVerwaltung.IsSngNumeric(TBox.Text))
					{
                        // The range check uses this value, parsed before any reformatting.
                        CurVal = TextBoxVerwaltung.ValSng(TBox.Text);
						if (this.CurEvent == TBOX_LEAVE & !(Operators.CompareString(TBox.Text, "", false) == 0))
						{
							// Only on leave, the text is replaced by the value formatted with the
							// box's Format string, then passed through KommaInPunkt.
							TBox.Text = AllgemeineRoutinen.AllgemeineRoutinenClass.KommaInPunkt(CurVal.ToString(TBox.Format));
						}
						ERR_TBox = ERR_TBOX_NONE;
						// MinDefInclude and MaxDefInclude choose inclusive or exclusive bounds.
						// Example: MinDef 0 exclusive rejects 0 with ERR_TBOX_DEF, while MinDef 0
						// inclusive accepts it.
						if (TBox.MinDefInclude)
						{
							if (CurVal < TBox.MinDef)
							{
								ERR_TBox = ERR_TBOX_DEF;
							}
						}
						else if (CurVal <= TBox.MinDef)
						{
							ERR_TBox = ERR_TBOX_DEF;
						}
						if (TBox.MaxDefInclude)
						{
							if (CurVal > TBox.MaxDef)
							{
								ERR_TBox = ERR_TBOX_DEF;
							}
						}
						else if (CurVal >= TBox.MaxDef)
						{
							ERR_TBox = ERR_TBOX_DEF;
						}
					}
					else
					{
						ERR_TBox = ERR_TBOX_TYP;
					}
				}
				else
				{
					// Non-number input types are always valid unless they are required and empty.
					ERR_TBox = ERR_TBOX_NONE;
				}
			}
			// The code is stored on the box so that check_IfIndexGrpIsOK can evaluate whole
			// groups.
			TBox.ErrorNr = this.ERR_TBox;
		}

		public string GET_ErrorProvider(Control CurControl, int TextID)
		{
			string FullErrorText;
			// The column name is the language code, and the error code is used as TextIndex.
			string QSL = "SELECT " + Sprache.LandesKennungInput + " FROM Tab_ErrProvider WHERE TextIndex=" + TextID + ";";
			var CurDataTable = DBCommands.getDataTableFromDB(QSL, this.DBCom.ConProgrDB);
			if (CurDataTable.Rows.Count == 0)
			{
				// With no matching row the message is empty.
				FullErrorText = "";
			}
			else
			{
				DataRow CurRow = CurDataTable.Rows[0];
				FullErrorText = Conversions.ToString(CurRow[Sprache.LandesKennungInput]);
				// For range errors the interval is appended in bracket notation. Example: MinDef 0
				// inclusive and MaxDef 100 exclusive give "text [0 ; 100[ !".
				if (CurControl is MyTextBox & TextID == TextBoxVerwaltung.ERR_TBOX_DEF)
				{
					var CuTextBox = (MyTextBox)CurControl;
					FullErrorText = Conversions.ToString(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(Operators.ConcatenateObject(FullErrorText + " ", Interaction.IIf(CuTextBox.MinDefInclude, "[", "]")), CuTextBox.MinDef), " ; "), CuTextBox.MaxDef), Interaction.IIf(CuTextBox.MaxDefInclude, "]", "[")), " !"));
				}
			}

			return FullErrorText;
		}
    }

	public class ValueForControl
	{
		public static void set_ValueToSearchedControl(MyTextBox Tbox, string CurValue, ref SructurenDefInterface.PrivateModulProperties CurCalModul)
		{
			// A Tag of "RadioButton" means CurValue is the name of the radio button to check. Any
			// other Tag is the name of a combo box or check box, and CurValue is an index for it.
			if (Operators.ConditionalCompareObjectEqual(Tbox.Tag, "RadioButton", false))
			{
				RadioButtonsVerwalten.set_ActivRadioButton(CurValue, CurCalModul.CurForm);
			}
			else
			{
				string ComboboxNameV = Conversions.ToString(Tbox.Tag);
				int Index;
				if (Operators.CompareString(CurValue, "", false) == 0)
				{
					// An empty value selects index 0, which also unchecks a check box.
					Index = 0;
				}
				else
				{
					// A non-numeric value makes this conversion throw.
					Index = Conversions.ToInteger(CurValue);
				}
				ComboBoxVerwalten.set_ListIndexOfComboBox(ComboboxNameV, Index, CurCalModul.CurForm);
			}
		}

	}

}
