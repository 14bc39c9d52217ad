/*
 * Imports the point-of-interest file named on the command line into a user POI file through the
 * LBSDK native library. Main lets parseArgs fill the static option fields, then prints a header.
 * It checks the input file, the data and user-data folders and, with -noOverwrite, the target
 * file, and returns exit code 1 at the first failure. It then opens a POI manager handle, imports
 * with AddPoiFile and, only after a successful import, calls GeneratePoiFile. GetResultMessage
 * turns the outcome into text, and Out sends each message to the console and to the optional log
 * file.
 */
using System;
using LBSDK;
using System.IO;
using System.Reflection;
using LBPoiImporter.Resources;

namespace LBPoiImporter
{
    class Program
    {
        static string language = "";
        static string inPathName = "";
        static string outFileName = "";
        static string logFileName = "";
        /// <summary>
        /// Set by -noOverwrite; Main then stops before importing when the target .lpd file already
        /// exists in the user-data folder.
        /// </summary>
        static bool noOverWrite = false;
        static kXGeoDB.kGDB_Projection projection = kXGeoDB.kGDB_Projection.kGDB_PJ_MERCATOR;

        /// <summary>
        /// Option values are glued to the flag, as in -oshops or -lrun.log, and flags match by
        /// case-sensitive prefix, except -noOverwrite, which must match whole but in any case. The
        /// first plain argument is the input path. A second plain argument, or any other argument
        /// starting with '-', goes into unknownArg and parsing stops there, so options after it are
        /// never applied. The result is true only when an input path was seen.
        /// </summary>
        static bool parseArgs(string[] args, ref string unknownArg)
        {
            int nFile = 0;
            foreach (string arg in args)
            {
                if (arg.StartsWith("-o"))
                {
                    outFileName = arg.Substring(2);
                }
                else if (arg.StartsWith("-l"))
                {
                    setLogFileName(arg.Substring(2));
                }
                else if (arg.Equals("-noOverwrite", StringComparison.OrdinalIgnoreCase))
                {
                    noOverWrite = true;
                }
                else if (arg.StartsWith("-p"))
                {
                    // The value is compared without regard to case, so -plambert also selects
                    // Lambert; any other value, or none, keeps Mercator.
                    if (arg.Substring(2).Equals("LAMBERT", StringComparison.CurrentCultureIgnoreCase))
                    {
                        projection = kXGeoDB.kGDB_Projection.kGDB_PJ_LAMBERT;
                    }
                }
                else if (arg.StartsWith("-"))
                {
                    unknownArg = arg;
                    return false;
                }
                else
                {
                    if (nFile == 0)
                    {
                        nFile++;
                        inPathName = arg;
                    }
                    else
                    {
                        unknownArg = arg;
                        return false;
                    }
                }
            }

            if (inPathName.Length > 0)
                return true;
            return false;
        }

        static void setLogFileName(string fileName)
        {
            logFileName = fileName;
        }

        /// <summary>
        /// Each call writes to the console and, when a log file name is set, opens that file for
        /// appending, which creates it if absent, writes the same line and closes it. The log
        /// therefore grows across runs. Callers pass "{0}" as the format for plain text, so braces
        /// inside that text cannot break string.Format.
        /// </summary>
        static void Out(string format, object arg0)
        {
            Console.WriteLine(format, arg0);
            if (logFileName.Length < 1) return;

            using (StreamWriter writer = File.AppendText(logFileName))
            {
                writer.WriteLine(format, arg0);
                writer.Close();
            }
        }

        /// <summary>
        /// For Major 1, Minor 2, Build 0 and Revision 7 this gives 1.2.0.7.
        /// </summary>
        static string GetVersionString()
        {
            Version version = Assembly.GetExecutingAssembly().GetName().Version;

            return string.Format("{0}.{1}.{2}.{3}",
                    version.Major, version.Minor,
                    version.Build, version.Revision);
        }

        /// <summary>
        /// On success the text holds the imported count and, if errors occurred, an error count and
        /// the error details. On failure it holds a generic no-import line, then any error details,
        /// then a reason line for the three listed result codes. Other codes get no reason line.
        /// </summary>
        static string GetResultMessage(LBPOIDB_RESULT result, int elements, int errors, string errorInfo)
        {
            string msg = "";
            if (result == LBPOIDB_RESULT.LBPOIDB_OK)
            {
                if (errors > 0)
                {
                    string strInfo = errorInfo;
                    // Caps the details shown: a 3000-character report keeps its first 2500
                    // characters, then '...' and one more line '...'.
                    if (strInfo.Length > 2500)
                    {
                        strInfo = strInfo.Substring(0, 2500);
                        strInfo += "...";
                        strInfo += Environment.NewLine + "...";
                    }
                    msg = elements.ToString() + " " + Resources.ResStrings.MESSAGE_SUCCESS + Environment.NewLine + Environment.NewLine;
                    msg += errors.ToString() + " " + Resources.ResStrings.MESSAGE_ERROR_COUNT + Environment.NewLine;
                    msg += Resources.ResStrings.MESSAGE_ERRORS + Environment.NewLine + Environment.NewLine + strInfo;
                }
                else
                {
                    // A space separates the count and the message, as in the error branch above.
                    msg = elements.ToString() + " " + Resources.ResStrings.MESSAGE_SUCCESS;
                }
            }
            else
            {
                msg = Resources.ResStrings.ERROR_NO_IMPORT + Environment.NewLine;
                if (errorInfo != null && errorInfo.Length > 0)
                {
                    msg += Environment.NewLine + errorInfo;
                }
                switch (result)
                {
                    case LBPOIDB_RESULT.LBPOIDB_INVALID_HEADER:
                        {
                            msg += Resources.ResStrings.ERROR_HEADER + Environment.NewLine;
                            break;
                        }
                    case LBPOIDB_RESULT.LBPOIDB_DIFFERENT_CATEGORYSET:
                        {
                            msg += Resources.ResStrings.ERROR_DIFFERENT_CATEGORYSET + Environment.NewLine;
                            break;
                        }
                    case LBPOIDB_RESULT.LBPOIDB_CATEGORY_NOT_FOUND:
                        {
                            msg += Resources.ResStrings.MESSAGE_CATEGORY_ERROR + Environment.NewLine;
                            break;
                        }
                }
            }
            return msg;
        }

        static int Main(string[] args)
        {
            Localization.UpdateLanguage(language);

            string unknownArg = "";
            // Parsing runs before the first Out call, so a -l log file receives the header and
            // start lines even when the arguments are invalid.
            bool argumentsParsed = parseArgs(args, ref unknownArg);
            
            Out(Resources.ResStrings.MESSAGE_HEADER, GetVersionString());
            Out(Resources.ResStrings.MESSAGE_START, DateTime.Now);

            if (!argumentsParsed)
            {
                // unknownArg stays empty when parsing failed only because no input path was given,
                // so only the usage text appears.
                if (unknownArg != null && unknownArg != "")
                {
                    Out(Resources.ResStrings.ERROR_ARGUMENT, unknownArg);
                }
                Out("{0}", Resources.ResStrings.MESSAGE_USAGE);
                return 1; 
            }

            if (!File.Exists(inPathName))
            {
                Out(Resources.ResStrings.ERROR_OPEN_FILE, inPathName);
                return 1;
            }

            if (outFileName == null || outFileName == "")
            {
                // Falls back to the input's name without folder or extension, so C:\data\shops.csv
                // gives shops.
                outFileName = Path.GetFileNameWithoutExtension(inPathName);
            }
            Out(Resources.ResStrings.MESSAGE_IN_FILE, inPathName);

            string dataPath = LBNavigator.Constant.DATA_PATH;
            if (!Directory.Exists(dataPath))
            {
                Out(Resources.ResStrings.ERROR_NO_DATA_FOLDER, dataPath);
                return 1;
            }

            string userDataPath = LBNavigator.Constant.USERDATA_PATH;
            if (!Directory.Exists(userDataPath))
            {
                Out(Resources.ResStrings.ERROR_NO_USERDATA_FOLDER, userDataPath);
                return 1;
            }

            if (noOverWrite)
            {
                string outTempPath = Path.Combine(userDataPath, outFileName);
                // ChangeExtension replaces any extension the output name already has, so -omy.pois
                // is checked as my.lpd in the user-data folder. Without -noOverwrite no such check
                // is made.
                outTempPath = Path.ChangeExtension(outTempPath, ".lpd");
                if (File.Exists(outTempPath))
                {
                    Out(Resources.ResStrings.ERROR_FILE_EXIST, outTempPath);
                    return 1;
                }
            }

            IntPtr hPoiMgr = LXPoiDB.LBPoiDB_OpenPoiMgr(dataPath, userDataPath, true);
            if (hPoiMgr == LXPoiDB.INVALID_LBPOIDB_HANDLE)
            {
                Out("{0}", Resources.ResStrings.ERROR_OPEN_POIDB);
                return 1;
            }
            LBNavigatorConfigurator.PoiImporterFormat1 pif = new LBNavigatorConfigurator.PoiImporterFormat1(hPoiMgr, projection);
            LBNavigatorConfigurator.PoiImportFormat pim = new LBNavigatorConfigurator.PoiImportFormat(LBNavigatorConfigurator.enumPOIImportFileFormat.Valnevex);

            int elements = 0;
            string errorInfo = "";
            int errors = 0;
            bool cancelProgress = false;
            int elementsEntryPoint = 0;
            int elementsPoint = 0;

            LBPOIDB_RESULT result = pif.AddPoiFile(inPathName, pim, ref cancelProgress, ref elements, ref errorInfo, ref errors, ref elementsPoint, ref elementsEntryPoint);

            // When the import fails, GeneratePoiFile is not called, and the import's own result
            // code is what gets reported and what decides the exit code.
            if (result == LBPOIDB_RESULT.LBPOIDB_OK)
            {
                result = pif.GeneratePoiFile(outFileName, LBPOIDB_TYPES.LBPOIDB_TYPE_USER);
            }

            string resultText = GetResultMessage(result, elements, errors, errorInfo);
            Out("{0}", resultText);

            Out(Resources.ResStrings.MESSAGE_END, DateTime.Now);

            // The exit code is 0 only when both import and generation returned LBPOIDB_OK; errors
            // counted inside a successful import do not change it.
            if (result != LBPOIDB_RESULT.LBPOIDB_OK)
            {
                return 1;
            }
            return 0;
        }
    }
}
