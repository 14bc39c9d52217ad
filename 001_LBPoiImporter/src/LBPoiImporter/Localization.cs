/*
 * Sets the current thread's UI culture and loads the ResStrings resource table, so that getString
 * returns strings in that language; UpdateLanguage must run first.
 */
using System;
using System.Resources;
using System.Threading;
using System.Reflection;
using System.Text;
using System.Globalization;


namespace LBPoiImporter
{
    /// <summary>
    /// localization changes
    /// </summary>
    sealed class Localization
    {
        private static ResourceManager resMgr = null;

        public static void UpdateLanguage(string langID)
        {
            // An invalid langID throws before either assignment, so the culture and the manager
            // stay unchanged.
            try
            {
                Thread.CurrentThread.CurrentUICulture = new CultureInfo(langID);
                resMgr = new ResourceManager("LBPoiImporter.Resources.ResStrings", Assembly.GetExecutingAssembly());
            }
            catch (Exception)
            {
            }
        }

        public static string getString(string pattern)
        {
            // Looks up under the current thread's UI culture; resMgr stays null until
            // UpdateLanguage succeeds.
            return resMgr.GetString(pattern); 
        }

    }
}
