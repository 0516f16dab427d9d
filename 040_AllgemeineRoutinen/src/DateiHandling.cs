/*
 * Wraps file system calls for copying, existence checks, deleting single or pattern-matched files
 * and splitting paths, and saves a window's screen content as a bitmap through GDI. The static
 * methods share no state, and getExeName supplies the directory that AllgemeineRoutinenClass reads
 * its contact file from.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.IO;
using System.Runtime.InteropServices;


namespace AllgemeineRoutinen
{
	public class DateiHandling
	{

        [DllImport("gdi32", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		private static extern int BitBlt(IntPtr hDestDC, int x, int y, int nWidth, int nHeight, IntPtr hSrcDC, int xSrc, int ySrc, int dwRop);
        [DllImport("user32", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		private static extern IntPtr GetDC(int hwnd);
        [DllImport("user32", ExactSpelling = true, CharSet = CharSet.Ansi, SetLastError = true)]
		private static extern int ReleaseDC(int hwnd, IntPtr hdc);

		/// <summary>
		/// Raster operation that copies source pixels unchanged.
		/// </summary>
		private const int SRCCOPY = 0xCC0020;

		public static void copyFile(string sourceFileName, string destFileName)
		{
			// A missing source is skipped silently, and an existing destination is overwritten.
			if (check_IfFileExists(sourceFileName))
			{
				File.Copy(sourceFileName, destFileName, true);
			}

		}

		public static bool check_IfFileExists(string FilePath)
		{
			return File.Exists(FilePath);
		}

		public static string get_FileDirectoryByVal(string FilePath)
		{
			FileInfo FI = new FileInfo(FilePath);
			return FI.DirectoryName;

		}

		/// <summary>
		/// Gives the path of the assembly containing this class, whereas getAssemblyName gives that
		/// of whichever assembly called it.
		/// </summary>
		public static string getExeName()
		{
            return System.Reflection.Assembly.GetExecutingAssembly().Location;
		}

		public static string getAssemblyName()
		{
            return System.Reflection.Assembly.GetCallingAssembly().Location;
		}

		public static void loescheDatei(string FilePath)
		{
			File.Delete(FilePath);
		}

		/// <summary>
		/// Deletes only in the directory itself, not in subfolders, and searchPattern takes
		/// wildcards such as "*.tmp".
		/// </summary>
		public static void loescheDateien(string DirectoryName, string searchPattern)
		{
			foreach (string fileName in Directory.GetFiles(DirectoryName, searchPattern))
			{
				File.Delete(fileName);
			}
		}

		public static string getSelectedDirectory(string SelectedFile)
		{
			// The last separator, a backslash or (file dialogs under Mono) a slash; without one,
			// the length of -1 makes Mid throw. For example, "C:\a\b.txt" gives "C:\a".
			string POS = Conversions.ToString(Math.Max(SelectedFile.LastIndexOf('\\'), SelectedFile.LastIndexOf('/')) + 1);

			return Strings.Mid(SelectedFile, 1, (int)(Conversions.ToDouble(POS) - 1));

		}

		public static void ScreenshotSpeichern(int width, int height, int left, IntPtr handle, string path)
		{
			IntPtr hDC;
			IntPtr hdc;
			System.Drawing.Graphics g;
			System.Drawing.Image bmp;

			// A left below width skips its absolute value in columns: width 800 and left -8 copy
			// 792 pixels starting at source x 8. Otherwise the full width is copied from x 0.
			if (left < width)
			{
				bmp = new System.Drawing.Bitmap(width - Math.Abs(left), height);
			}
			else
			{
				bmp = new System.Drawing.Bitmap(width, height);
			}
			g = System.Drawing.Graphics.FromImage(bmp);


			hDC = GetDC((int)handle);
			hdc = g.GetHdc();

			if (left < width)
			{
				BitBlt(hdc, 0, 0, width - Math.Abs(left), height, hDC, Math.Abs(left), 0, SRCCOPY);
			}
			else
			{
				BitBlt(hdc, 0, 0, width, height, hDC, 0, 0, SRCCOPY);
			}

			ReleaseDC(0, hDC);
			g.ReleaseHdc(hdc);

			// Saved in BMP format whatever the path's extension.
			bmp.Save(path, System.Drawing.Imaging.ImageFormat.Bmp);
			bmp.Dispose();
		}


	}
}
