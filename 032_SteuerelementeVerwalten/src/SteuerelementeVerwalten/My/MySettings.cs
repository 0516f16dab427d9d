/*
 * Exposes a single shared, thread-synchronized settings instance through Default.
 */
using System.Configuration;

namespace SteuerelementeVerwalten.My
{
	internal sealed partial class MySettings : ApplicationSettingsBase
	{
		/// <summary>
		/// Synchronized wraps the instance so concurrent threads can share it.
		/// </summary>
		private static MySettings defaultInstance = (MySettings)Synchronized(new MySettings());

		public static MySettings Default
		{
			get { return defaultInstance; }
		}
	}
}
