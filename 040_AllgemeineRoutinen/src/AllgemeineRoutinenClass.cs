/*
 * Bundles independent static helpers: reading three contact lines from a file beside the assembly,
 * swapping comma and point in number text, VB-style minimum and maximum, page unit conversions,
 * picking a field from delimited text, factorial, parity and a wait that keeps pumping window
 * messages. The helpers share no state, and only get_SachbearbeiterParamter calls into
 * DateiHandling.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace AllgemeineRoutinen
{
	public class AllgemeineRoutinenClass
	{

		public AllgemeineRoutinenClass()
		{
		}

		/// <summary>
		/// Reads the first three lines of sb__01.pbd. Any exception, such as a missing file, sets
		/// all three to empty strings, while a file with fewer lines leaves the missing ones null.
		/// </summary>
		public static void get_SachbearbeiterParamter(ref string CurName, ref string CurTel, ref string CurFax)
		{
			try
			{
                string ExeName = DateiHandling.getExeName();
				string DirName = System.IO.Path.GetDirectoryName(ExeName) + "\\";
				string FileName = "sb__01.pbd";

				System.IO.StreamReader DateiLesen = new System.IO.StreamReader(DirName + FileName);


				CurName = DateiLesen.ReadLine();
				CurTel = DateiLesen.ReadLine();
				CurFax = DateiLesen.ReadLine();

				DateiLesen.Close();

			}
			catch (Exception ex)
			{
				Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);

				CurName = "";
				CurTel = "";
				CurFax = "";

				Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
			}


		}

		public static string TextWithDecimalPoint(string TXT)
		{
			return TXT.Replace(",", ".");
		}

		public static string KommaInPunkt(string TXT)
		{
			char Neu = '.';
			char Alt = ',';
			return TXT.Replace(Alt, Neu);
		}

		public static string PunktInKomma(string TXT)
		{
			return TXT.Replace(".", ",");
		}

		public static string PunktInKommaOrPunkt(string TXT)
		{
			char Neu = '.';
			char Alt = ',';
			return TXT.Replace(Alt, Neu);
		}

		/// <summary>
		/// Conversion.Val reads only a leading number and takes only a point as decimal mark, so
		/// Min(3, "2,5", 7) yields 2. An empty argument list throws, because the first element is
		/// read before the loop.
		/// </summary>
		public static double Min(params object[] x)
		{
			int i;
			double m = Conversion.Val(x[Information.LBound(x, 1)]);
			var _with1 = x;
			int loopTo = Information.UBound(_with1, 1);
			for (i = Information.LBound(_with1, 1); i <= loopTo; i++)
			{
				if (Conversion.Val(_with1[i]) < m)
				{
					m = Conversion.Val(_with1[i]);
				}
			}
			return m;
		}

		public static double Max(params object[] x)
		{
			int i;
			double m = Conversion.Val(x[Information.LBound(x, 1)]);
			var _with2 = x;
			int loopTo = Information.UBound(_with2, 1);
			for (i = Information.LBound(_with2, 1); i <= loopTo; i++)
			{
				if (Conversion.Val(_with2[i]) > m)
				{
					m = Conversion.Val(_with2[i]);
				}
			}
			
			return m;
		}

		/// <summary>
		/// One point is 1/72 inch and one inch is 2.54 cm, and the twip factors follow from 1440
		/// twips per inch, e.g. 566.929 = 1440 / 2.54.
		/// </summary>
		public static float PointToCentimeter(float CurVal)
		{
			return (float)(CurVal * 2.54 / 72.0);
		}

		public static float CentimeterToPoint(float CurVal)
		{
			return (float)(CurVal * 72.0f / 2.54);
		}

		public static int PointToTwip(int CurVal)
		{
			return checked(CurVal * 20);
		}

		public static int TwipToPoint(int CurVal)
		{
			// Math.Round rounds halves to even, so both 30 and 50 twips give 2.
			return Convert.ToInt32(Math.Round(CurVal / 20.0));
		}

		public static float CentimeterToTwip(float CurVal)
		{
			return (float)(CurVal * 566.929133858);
		}

		public static float TwipToCentimeter(float CurVal)
		{
			return (float)(CurVal / 566.929133858);
		}

		public static float TwipToMilimeter(float CurVal)
		{
			return (float)(CurVal / 56.692913386);
		}

		public static float MilimeterToTwip(float CurVal)
		{
			return (float)(CurVal * 56.692913386);
		}

		public static float TwipToInch(float CurVal)
		{
			return CurVal / 1440.0f;
		}


		public static float InchToTwip(float CurVal)
		{
			return CurVal * 1440.0f;
		}

		public static float CentimeterToInch(float CurVal)
		{
			return (float)(CurVal / 2.54);
		}

		public static float InchToCentimeter(float CurVal)
		{
			return (float)(CurVal * 2.54);
		}

		public static float PixelToInch(float PixVal, float Aufloesung)
		{
			return PixVal / Aufloesung;
		}

		public static float InchToPixel(float InchVal, float Aufloesung)
		{
			return InchVal * Aufloesung;
		}

		/// <summary>
		/// Nummer counts from 1: ("a;b;c", ';', 2) gives "b" and 4 gives "". A Nummer of 0 or less
		/// indexes before the array and throws.
		/// </summary>
		public static string get_xTeilKette(string TextKette, char TrennZeichen, int Nummer)
		{
			string[] KetteArray = Strings.Split(TextKette, Conversions.ToString(TrennZeichen), -1, Microsoft.VisualBasic.CompareMethod.Binary);

			if (Information.UBound(KetteArray, 1) + 1 < Nummer)
			{
				return "";
			}
			else
			{
				return KetteArray[Nummer - 1];
			}

		}

		/// <summary>
		/// A double holds results up to 170!, and from 171 on the result is infinity. Zero or
		/// negative input gives 1.
		/// </summary>
		public static double Fakultaet(int Zahl)
		{
			int i;
			double f = 1;

			for (i = Zahl; i >= 1; i--)
			{
				f = f * i;
			}
			return f;
		}

		public static bool IsZahlGerade(int Zahl)
		{
			// Floor keeps the remainder at 0 or 1 for negatives too: -3 - 2 * (-2) = 1, so -3
			// counts as odd.
			if (((double)Zahl - (2 * Math.Floor(Zahl / 2.0))) > 0)
			{
				return false;
			}
			else
			{
				return true;
			}
		}

		/// <summary>
		/// zeit is in milliseconds. DoEvents keeps the window responsive while the loop spins, and
		/// the wait ends once more than zeit has elapsed.
		/// </summary>
		public static void Delay(long zeit)
		{
			long StartZeitpunkt = Environment.TickCount;

			do
			{
				System.Windows.Forms.Application.DoEvents();
			} while (!(Environment.TickCount - StartZeitpunkt > zeit));
		}


	}
}
