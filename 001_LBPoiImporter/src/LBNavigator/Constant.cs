/*
 * Holds the navigator's file-system layout as absolute paths, each built by plain string
 * concatenation from HOME_PATH, which the static constructor takes from the process's current
 * directory. The readonly paths are fixed once in that constructor. The properties and the
 * Get...FileName methods rebuild their strings from HOME_PATH or USER_PATH on every call. Because
 * both roots are readonly, every path stays the same for the life of the process. GetPoiFilename
 * is the only member that checks the disk, choosing between two suffix styles for POI data files
 * depending on which one exists under DATA_PATH.
 */
using System;
using System.IO;

namespace LBNavigator {
    public static class Constant {

        public static int ENGLAND_ID = 16;
        public const string VERSION = "4.3";

        public const int WM_USER = 0x400;
        public const string POI_INFOTEXT_ADDRESS = "Adresse: ";

        public const string MAP_DESIGN_EXTENSION = "xmd";
        public const string MAP_DESIGN_STARTS_WITH = "mapdesign";

        /// <summary>
        /// Assigned only in the static constructor, so these values are computed at run time from
        /// the start directory rather than fixed at compile time like the const fields.
        /// </summary>
        public static readonly String HOME_PATH;
        public static readonly String LOCALE_PATH;
        public static readonly String IMAGE_PATH;
        public static readonly String IMAGE_PATH_131DPI;
        public static readonly String IMAGE_PATH_192DPI;

        /// <summary>
        /// Rebuilt on each read, but from readonly HOME_PATH, so every read returns the same
        /// string.
        /// </summary>
        public static String AUDIO_PATH {
            get { return HOME_PATH + "\\Sounds"; }
        }

        public static readonly String DATA_PATH;
        public static readonly String USERDATA_PATH;
        public static readonly String USER_PATH;
        public static readonly String TOURS_PATH;
        public static readonly String IMPORT_PATH;

        public static readonly String SETTING_FILE;
        public static readonly String POI_SETTING_FILE;
        public static readonly String USERPOI_SETTING_FILE;
        public static readonly String DATABASE_SETTING_FILE;

        public static readonly String MENU_FILE;
        public static readonly String KEY_FILE;
        public static readonly String INFO_FILE;
        public static readonly String ID_INFO_FILE;

        public static String FINE_FILE {
            get { return USER_PATH + "\\fine.xmf"; }
        }

        public static String POI_START_PROCESS_PATH {
            get { return HOME_PATH + "\\"; }
        }

        public static String PROCESS_LOCATION_FILE {
            get { return USER_PATH + "\\startWithThisLocation.txt"; }
        }

        public const string HOME_MENU = "Home";
        public const string SETTING_MENU = "Settings";
        public const string MAP_MENU = "MapSettings";
        public const string ADD_TOUR_DESTINATION_MENU = "AddTourDestination";
        public const string ADD_FAVORITE_MENU = "AddFavorite";

        /// <summary>
        /// Runs once, before the first access to any member of Constant. HOME_PATH is whatever the
        /// current directory is at that moment, so changing the directory later moves none of these
        /// paths. Both console lines print the same value here.
        /// </summary>
        static Constant() {
            HOME_PATH = Environment.CurrentDirectory;

            System.Console.WriteLine("Home Path:{0}", HOME_PATH);
            System.Console.WriteLine("Current Dir:{0}", Environment.CurrentDirectory);

            IMAGE_PATH = HOME_PATH + "\\Images";
            IMAGE_PATH_131DPI = IMAGE_PATH + "\\131";
            IMAGE_PATH_192DPI = IMAGE_PATH + "\\192";
            DATA_PATH = HOME_PATH + "\\Data";
            USERDATA_PATH = HOME_PATH + "\\UserData";
            USER_PATH = HOME_PATH + "\\User";
            LOCALE_PATH = HOME_PATH + "\\Locale";
            IMPORT_PATH = HOME_PATH + "\\Import";

            // Must come after USER_PATH is assigned. Run earlier, USER_PATH would still be null
            // and the concatenation would give just "\Tours", and the same holds for the file
            // paths below.
            TOURS_PATH = USER_PATH + "\\Tours";

            SETTING_FILE = USER_PATH + "\\settings.xmc";
            POI_SETTING_FILE = USER_PATH + "\\poiSettings.xmc";
            USERPOI_SETTING_FILE = USER_PATH + "\\userPoiSettings.xmc";
            DATABASE_SETTING_FILE = USER_PATH + "\\databaseSettings.xmc";

            MENU_FILE = USER_PATH + "\\menu.xmm";
            KEY_FILE = USER_PATH + "\\LBNavigator.key";
            INFO_FILE = USER_PATH + "\\Info.txt";
            ID_INFO_FILE = USER_PATH + "\\InfoId.txt";

        }

        /// <summary>
        /// Like the other getters below, this only builds a path string under USER_PATH. It neither
        /// checks that the file exists nor creates the folder.
        /// </summary>
        public static String GetFavoritesFileName() {
            return USER_PATH + "\\favorites.xme";
        }

        public static String GetLastLocationsFileName() {
            return USER_PATH + "\\lastLocations.xme";
        }

        public static String GetMenuLocationsFileName() {
            return USER_PATH + "\\menuLocations.xme";
        }

        public static String GetLastCitiesFileName() {
            return USER_PATH + "\\lastCities.xme";
        }

        public static String GetSizesFileName() {
            return USER_PATH + "\\sizes.xmc";
        }

        public static String GetLastPosFileName() {
            return USER_PATH + "\\LastPos.dat";
        }

        public static String GetGpsTrackPathname() {
            return USER_PATH + "\\GpsTracks";
        }

        public static String GetLogDataFilename() {
            return USER_PATH + "\\LogbookData.dat";
        }

        public static String GetLogbookFilename() {
            return USER_PATH + "\\Logbook.csv";
        }

        public static String GetRoadBlocksFilename() {
            return USER_PATH + "\\RoadBlocks.xme";
        }

        public static String GetFontsizesFilename() {
            return USER_PATH + "\\fontsizes.dat";
        }

        /// <summary>
        /// get poi filename which also exists
        /// </summary>
        /// <param name="shortCut"></param>
        /// <param name="hasPlusData"></param>
        /// <param name="hasForestData"></param>
        /// <returns></returns>
        public static String GetPoiFilename(String shortCut, Boolean hasPlusData, Boolean hasForestData) {
            // Traced: shortCut "AT" with hasPlusData true and hasForestData false first tries
            // "AT-PLUS". If DATA_PATH\AT-PLUS.lpd is missing, it falls back to "ATplus". With both
            // flags false, "AT" is returned without any disk check. The result carries neither a
            // directory nor an extension.
            String poiFilename = shortCut;
            if (hasPlusData || hasForestData) {
                if (hasPlusData) { poiFilename += "-PLUS"; }
                if (hasForestData) { poiFilename += "-FORESTRY"; }

                // Only the upper-case dash style is tested for existence. The lower-case fallback
                // is returned without any check of its own.
                if (!File.Exists(Constant.DATA_PATH + "\\" + poiFilename + ".lpd")) {
                    poiFilename = shortCut;
                    if (hasPlusData) { poiFilename += "plus"; }
                    if (hasForestData) { poiFilename += "forest"; }
                }
            }
            return poiFilename;
        }
    }
}
