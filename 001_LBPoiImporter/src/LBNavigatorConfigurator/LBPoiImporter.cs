/*
 * Imports points of interest from delimited text files read as Windows-1252 and feeds them into a
 * native POI manager through LXPoiDB. PoiImportFormat says how a file is split and whether it
 * starts with a header. The abstract PoiImporter drives the reading, and its subclasses turn a
 * header into a column map (parseHeader) and each line into an LBPoi holding unmanaged UTF-16
 * strings (parse). parseHeader has to run before parse, because parse depends on the column map it
 * builds. AddPoiFile and CategoriesFromFile both do this for header files. The usual order is:
 * construct an importer, call AddPoiFile one or more times, then call GeneratePoiFile to write the
 * result. On the way in, coordinates are scaled to integers, passed through the shared geo
 * database handle, and gathered into a bounding box.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using LBSDK;

namespace LBNavigatorConfigurator {

    /// <summary>
    /// Category record with a name, an icon reference and a maximum scale. The three-argument
    /// constructor sets iconFile to empty, leaving iconIndex as the only icon reference.
    /// </summary>
    public struct PoiCategory {
        public string name;
        public string iconFile;
        public int iconIndex;
        public int maxScale;

        public PoiCategory(string name, int iconIndex, int maxScale) {
            this.name = name;
            this.iconFile = "";
            this.iconIndex = iconIndex;
            this.maxScale = maxScale;
        }

        public PoiCategory(string name, string iconFile, int iconIndex, int maxScale) {
            this.name = name;
            this.iconFile = iconFile;
            this.iconIndex = iconIndex;
            this.maxScale = maxScale;
        }
    };


    public struct PoiImportFormat {
        public string name;
        public LBPOIDB_TYPES type;
        public enumPOIImportFileFormat format;
        public kXGeoDB.kGDB_Projection projection;
        public string[] separators;
        public bool firstLineContainsColumnHeadings;

        /// <summary>
        /// The projection is Mercator for every format. GiX2 gives tab-separated STANDARD data with
        /// a header. Valnevex gives semicolon-separated USER data with a header. Any other value
        /// falls to the default case.
        /// </summary>
        public PoiImportFormat(enumPOIImportFileFormat format) {

            projection = kXGeoDB.kGDB_Projection.kGDB_PJ_MERCATOR;

            switch (format) {
                case enumPOIImportFileFormat.GiX2:
                    name = "GiX 2 Import Format";
                    this.format = format;
                    type = LBPOIDB_TYPES.LBPOIDB_TYPE_STANDARD;
                    separators = new string[] { "\t" };
                    firstLineContainsColumnHeadings = true;
                    break;

                case enumPOIImportFileFormat.Valnevex:
                    name = "VALNEVEX POI/POA Import Format";
                    this.format = format;
                    type = LBPOIDB_TYPES.LBPOIDB_TYPE_USER;
                    separators = new string[] { ";" };
                    firstLineContainsColumnHeadings = true;
                    break;

                default:
                    name = "Default";
                    this.format = format;
                    type = LBPOIDB_TYPES.LBPOIDB_TYPE_USER;
                    separators = new string[] { "" };
                    firstLineContainsColumnHeadings = false;
                    break;
            }
        }
    };

    /// <summary>
    /// Base importer. It owns the native POI manager handle it is given, keeps a bounding box of
    /// the imported points, and leaves header and record parsing to subclasses.
    /// </summary>
    abstract class PoiImporter {

        /// <summary>
        /// Lowest number of header columns a subclass accepts before it even looks up column names.
        /// </summary>
        protected const int minGeneralColumns = 4;

        /// <summary>
        /// Static, so every importer shares it. Each constructor overwrites it, and GeneratePoiFile
        /// on any instance then uses the projection of the most recently constructed importer.
        /// </summary>
        static kXGeoDB.kGDB_Projection m_projection = kXGeoDB.kGDB_Projection.kGDB_PJ_MERCATOR;
        IntPtr m_PoiMgrHandle;
        /// <summary>
        /// Started at most once per process, by the first constructor call, and reused by every
        /// instance through WGS_Intern.
        /// </summary>
        static IntPtr hGeoDB = IntPtr.Zero;

        /// <summary>
        /// All four edges at zero is the "empty" marker that UpdateBoundingBox tests for.
        /// </summary>
        public CppRect m_boundingBox;

        public abstract bool parseHeader(string str, string[] charSeparators);
        public abstract bool parse(ref LBPoi poi, string str, string[] charSeparators);


        public PoiImporter(System.IntPtr poiMgrHandle, kXGeoDB.kGDB_Projection projection) {
            m_PoiMgrHandle = poiMgrHandle;
            m_projection = projection;

            m_boundingBox.left = 0;
            m_boundingBox.top = 0;
            m_boundingBox.right = 0;
            m_boundingBox.bottom = 0;

            if (hGeoDB == IntPtr.Zero) {
                hGeoDB = kXGeoDB.kGDB_StartGeoDB(IntPtr.Zero);
            }
            // Sets the projection in the geo library on each construction, not only when the
            // handle is first created.
            kXGeoDB.kGDB_Set_Projection(projection);
        }

        /// <summary>
        /// Numbers are parsed with the given provider. A pair inside the WGS ranges (x within ±180,
        /// y within ±90) is treated as degrees and scaled to millionths. Traced: "13.4" and "52.5"
        /// become 13400000 and 52500000. A pair outside those ranges is taken as already scaled and
        /// only rounded to int.
        /// </summary>
        public static void parseCoords(ref Point point, String strX, String strY, NumberFormatInfo provider) {
            try {
                double x = Convert.ToDouble(strX, provider);
                double y = Convert.ToDouble(strY, provider);
                if ((x >= -180.0) && (x <= 180.0) && (y >= -90.0) && (y <= 90.0))   // WGS
                {
                    x *= 1000000.0;
                    y *= 1000000.0;
                }
                point.X = Convert.ToInt32(x);
                point.Y = Convert.ToInt32(y);

            }
            catch {
                ;
            }

        }

        /// <summary>
        /// Makes two passes over the file. The first only counts lines for the progress message.
        /// The second parses each line and adds it to the POI manager. All four counters are reset,
        /// but errorInfo is only appended to. The counters hold the progress reached when the
        /// method returns, whichever way it exits.
        /// </summary>
        public LBPOIDB_RESULT AddPoiFile(string fileName, PoiImportFormat poiFormat, ref bool cancelProgress, ref int elementsDone,
                                             ref string errorInfo, ref int elementsError, ref int elementsPoint, ref int elementsEntryPoint) {
            elementsDone = 0;
            elementsError = 0;
            elementsPoint = 0;
            elementsEntryPoint = 0;

            Encoding e = Encoding.GetEncoding(1252);
            try {
                int lineCount = 0;
                using (System.IO.StreamReader file = new System.IO.StreamReader(fileName, e)) {
                    while ((file.ReadLine()) != null)
                        lineCount++;
                }
                // The header line is not a record, so it is taken out of the count.
                if (poiFormat.firstLineContainsColumnHeadings)
                    lineCount--;

                System.Console.WriteLine(LBPoiImporter.Resources.ResStrings.MESSAGE_RECORDS_TO_PROCESS, lineCount);

                using (System.IO.StreamReader file = new System.IO.StreamReader(fileName, e)) {
                    if (poiFormat.firstLineContainsColumnHeadings) {
                        string str1 = file.ReadLine();
                        if (!parseHeader(str1, poiFormat.separators)) {
                            errorInfo +=
                                LBPoiImporter.Resources.ResStrings.ERROR_PARSE_HEADER + str1 + Environment.NewLine + Environment.NewLine;
                            return LBPOIDB_RESULT.LBPOIDB_INVALID_HEADER;
                        }
                    }

                    int n = 0;
                    String str;
                    while ((str = file.ReadLine()) != null) {
                        // Checked before each record. Records already added stay in the POI
                        // manager when the import stops.
                        if (cancelProgress)
                            return LBPOIDB_RESULT.LBPOIDB_ABORTED;

                        n++;
                        if ((n % 100) == 0)
                            Console.Write(".");

                        LBPoi poi = new LBPoi();
                        if (parse(ref poi, str, poiFormat.separators)) {
                            LBPOIDB_RESULT r = LXPoiDB.LBPoiDB_AddPoi(m_PoiMgrHandle, ref poi);
                            // Any result other than OK ends the import at once. Only a missing
                            // category adds text to errorInfo; other failures just return their
                            // code.
                            if (r != LBPOIDB_RESULT.LBPOIDB_OK) {
                                if (r == LBPOIDB_RESULT.LBPOIDB_CATEGORY_NOT_FOUND)
                                    errorInfo +=
                                        LBPoiImporter.Resources.ResStrings.ERROR_CATEGORY_NOT_FOUND + n + ": " + str + Environment.NewLine + Environment.NewLine;

                                return r;
                            }
                            elementsDone++;
                            // A record counts as having a point only when both coordinates are
                            // non-zero.
                            if ((poi.point.X != 0) && (poi.point.Y != 0))
                                elementsPoint++;
                            if ((poi.entryPoint.X != 0) && (poi.entryPoint.Y != 0))
                                elementsEntryPoint++;
                            // Uses poi.point after parse has converted it, so the box is in
                            // internal coordinates.
                            UpdateBoundingBox(poi.point);
                        }
                        else {
                            errorInfo +=
                                LBPoiImporter.Resources.ResStrings.ERROR_PARSE_RECORD + n + ": " + str + Environment.NewLine + Environment.NewLine;
                            elementsError++;
                        }

                        // The record's strings are freed after each record, whether parsing
                        // succeeded or not.
                        Marshal.FreeHGlobal(poi.name);
                        Marshal.FreeHGlobal(poi.userData);
                        Marshal.FreeHGlobal(poi.categoryName);
                        Marshal.FreeHGlobal(poi.label);
                        Marshal.FreeHGlobal(poi.actionText);
                        Marshal.FreeHGlobal(poi.tel1);
                        Marshal.FreeHGlobal(poi.tel2);
                    }
                }
            }
            catch (System.Exception e1) {
                System.Console.WriteLine(LBPoiImporter.Resources.ResStrings.MESSAGE_EXCEPTION, e1.Message);
                return LBPOIDB_RESULT.LBPOIDB_ERROR;
            }
            System.Console.WriteLine();

            return LBPOIDB_RESULT.LBPOIDB_OK;
        }


        /// <summary>
        /// For STANDARD data the map design name is the output name with "plus" and "forest" taken
        /// out, so "ATplus" maps to "AT". Replace is case-sensitive, so "-PLUS" and "-FORESTRY" are
        /// left in. USER data passes an empty map design name.
        /// </summary>
        public LBPOIDB_RESULT GeneratePoiFile(string fileName, LBPOIDB_TYPES type) {
            try {
                string mapDesignFile = "";
                if (type == LBPOIDB_TYPES.LBPOIDB_TYPE_STANDARD) {
                    mapDesignFile = fileName;
                    mapDesignFile = mapDesignFile.Replace("plus", "");
                    mapDesignFile = mapDesignFile.Replace("forest", "");
                }

                LBPOIDB_RESULT r = LXPoiDB.LBPoiDB_GeneratePoiFile(m_PoiMgrHandle, fileName, type, mapDesignFile, m_projection);
                if (r != LBPOIDB_RESULT.LBPOIDB_OK)
                    return r;
            }
            catch (System.Exception e) {
                System.Console.WriteLine(LBPoiImporter.Resources.ResStrings.MESSAGE_EXCEPTION, e.Message);
                return LBPOIDB_RESULT.LBPOIDB_ERROR;
            }
            return LBPOIDB_RESULT.LBPOIDB_OK;
        }

        /// <summary>
        /// Uses the same header and record parsing as AddPoiFile to collect each distinct category
        /// name once, in order of first appearance. resultOK is only ever set to false, on a bad
        /// header, so the caller must set it to true beforehand.
        /// </summary>
        public List<String> CategoriesFromFile(String file, PoiImportFormat poiFormat, bool categoryName, ref Boolean resultOK) {
            List<String> pendingCategoriesArray = new List<String>();
            try {
                Encoding e = Encoding.GetEncoding(1252);
                using (System.IO.StreamReader sr = new System.IO.StreamReader(file, e)) {
                    if (poiFormat.firstLineContainsColumnHeadings) {
                        string str1 = sr.ReadLine();
                        if (!parseHeader(str1, poiFormat.separators)) {
                            String errorString = "Die Import-Datei kann nicht ausgewertet werden.\n\nEs fehlen Spalten oder Spalten sind doppelt definiert.";
                            System.Console.WriteLine(errorString);
                            resultOK = false;
                            return pendingCategoriesArray;
                        }
                    }

                    String str;
                    while ((str = sr.ReadLine()) != null) {
                        LBPoi poi = new LBPoi();
                        if (parse(ref poi, str, poiFormat.separators)) {
                            String name = "";
                            // With categoryName false, name stays empty and nothing is added, so
                            // the list comes back empty.
                            if (categoryName) {
                                name = Marshal.PtrToStringUni(poi.categoryName);
                            }
                            if (!pendingCategoriesArray.Contains(name) && (name != "")) {
                                pendingCategoriesArray.Add(name);
                            }
                        }

                        Marshal.FreeHGlobal(poi.name);
                        Marshal.FreeHGlobal(poi.categoryName);
                        Marshal.FreeHGlobal(poi.userData);
                        Marshal.FreeHGlobal(poi.actionText);
                        Marshal.FreeHGlobal(poi.label);
                    }
                }
            }
            catch {
            }
            return pendingCategoriesArray;
        }

        /// <summary>
        /// Works out the decimal separator from which of '.' and ',' occurs first. Traced:
        /// "1,234.5" has ',' first, so '.' is decimal. "1.234,5" has '.' first, so ',' is decimal.
        /// "13,4" has only a comma, so ',' is decimal. A string with only dots, or with neither,
        /// uses '.'.
        /// </summary>
        public NumberFormatInfo numberProvider(string str) {
            int pos1 = str.IndexOf('.');
            int pos2 = str.IndexOf(',');
            bool bReversed = false;
            if ((pos1 != -1) && (pos2 != -1)) {
                bReversed = pos1 < pos2;
            }
            else if (pos2 != -1) {
                bReversed = true;
            }

            NumberFormatInfo provider = new NumberFormatInfo();
            provider.NumberDecimalSeparator = bReversed ? "," : ".";
            provider.NumberGroupSeparator = bReversed ? "." : ",";
            provider.NumberGroupSizes = new int[] { 3 };
            return provider;
        }

        /// <summary>
        /// The first point seeds all four edges. After that, left and right track the smallest and
        /// largest X, top keeps the largest Y and bottom the smallest Y.
        /// </summary>
        private void UpdateBoundingBox(Point point) {
            if ((m_boundingBox.left == 0) && (m_boundingBox.right == 0) && (m_boundingBox.top == 0) && (m_boundingBox.bottom == 0)) {
                m_boundingBox.left = point.X;
                m_boundingBox.right = point.X;
                m_boundingBox.top = point.Y;
                m_boundingBox.bottom = point.Y;
            }
            else {
                if (m_boundingBox.left > point.X)
                    m_boundingBox.left = point.X;
                if (m_boundingBox.right < point.X)
                    m_boundingBox.right = point.X;
                if (m_boundingBox.top < point.Y)
                    m_boundingBox.top = point.Y;
                if (m_boundingBox.bottom > point.Y)
                    m_boundingBox.bottom = point.Y;
            }
        }


        /// <summary>
        /// Passes a single point (count 1) with the shared geo handle and gets it back rewritten in
        /// place.
        /// </summary>
        protected static void WGS_Intern(ref Point point) {
            kXGeoDB.kGDB_WGS_Intern(hGeoDB, ref point, 1);
        }
    }


    /// <summary>
    /// Reads records by fixed column positions rather than by header names. The header is only
    /// split and stored.
    /// </summary>
    class PoiImporterUserDefined : PoiImporter {
        string[] columnNames;

        public PoiImporterUserDefined(System.IntPtr poiMgrHandle, kXGeoDB.kGDB_Projection projection) : base(poiMgrHandle, projection) {
        }

        public override bool parseHeader(string str, string[] charSeparators) {
            columnNames = str.Split(charSeparators, StringSplitOptions.None);
            return true;
        }

        public override bool parse(ref LBPoi poi, string str, string[] charSeparators) {
            string[] a = str.Split(charSeparators, StringSplitOptions.None);

            // Convert.ToInt32 throws on a non-integer field or a line that is too short, and
            // AddPoiFile's catch turns that into LBPOIDB_ERROR for the whole import.
            poi.point.X = Convert.ToInt32(a[0]);
            poi.point.Y = Convert.ToInt32(a[1]);
            poi.entryPoint.X = Convert.ToInt32(a[2]);
            poi.entryPoint.Y = Convert.ToInt32(a[3]);

            poi.categoryName = Marshal.StringToHGlobalUni(a[6]);
            poi.name = Marshal.StringToHGlobalUni(a[8]);

            return false;
        }
    }

    /// <summary>
    /// Maps header names to columns, so a source file may order its columns freely. Columns it does
    /// not recognise are kept and folded into the record's user data text.
    /// </summary>
    class PoiImporterFormat1 : PoiImporter {

        String[] sourceColumnNames;
        int[] iSourceColumns;
        System.Collections.ArrayList UserColumns;

        enum enumColumnNames {
            CATEGORY_NAME,
            POI_NAME,
            STREET,
            HOUSENUMBER,
            POSTCODE,
            BUILTUPAREA,
            TELNUMBER,
            EMAIL,
            XPOS,
            YPOS,
            XPOS_ENTRY,
            YPOS_ENTRY,
            MAP_LABEL,
            ANGLE_FROM,
            ANGLE_TO,
            ACTION_TEXT,
            NAME,
            PROCESS_FILENAME,
            PROCESS_ARGUMENTS
        };

        /// <summary>
        /// Must stay in the same order as enumColumnNames. The enum values are used as indexes into
        /// this array and into iSourceColumns.
        /// </summary>
        string[] columnNames = new string[]
		{
		  "CATEGORY_NAME",
		  "POI_NAME",
		  "STREET",
		  "HOUSENUMBER",
		  "POSTCODE",
		  "BUILTUPAREA",
		  "TELNUMBER",
		  "EMAIL",
		  "XPOS",
		  "YPOS",
		  "XPOS_ENTRY",
		  "YPOS_ENTRY",
		  "MAP_LABEL",
		  "ANGLE_FROM",
		  "ANGLE_TO",
          "ACTION_TEXT",
          "NAME",
          "PROCESS_FILENAME",
          "PROCESS_ARGUMENTS"
	};

        public PoiImporterFormat1(System.IntPtr poiMgrHandle, kXGeoDB.kGDB_Projection projection)
            : base(poiMgrHandle, projection) {
        }

        /// <summary>
        /// Fills iSourceColumns with, for each known name, the index of its first case-insensitive
        /// match in the header, or -1. CATEGORY_NAME, XPOS and YPOS are required, and so is at
        /// least one of POI_NAME or NAME. Traced: "CATEGORY_NAME\tNAME\tXPOS\tYPOS\tOPEN" maps
        /// columns 0–3 and leaves column 4 as a user column.
        /// </summary>
        public override bool parseHeader(string header, string[] charSeparators) {
            sourceColumnNames = header.Split(charSeparators, StringSplitOptions.None);
            if (sourceColumnNames.Length < minGeneralColumns)
                return false;

            iSourceColumns = new int[columnNames.Length];
            int i;
            for (i = 0; i < columnNames.Length; i++)
                iSourceColumns[i] = -1;

            bool bFound_POINameOrName = false;
            for (i = 0; i < columnNames.Length; i++) {
                String columnName = columnNames[i];

                int found = find(sourceColumnNames, columnName, true);
                if (found != -1) {
                    if ((i == (int)enumColumnNames.POI_NAME) || (i == (int)enumColumnNames.NAME))
                        bFound_POINameOrName = true;
                }

                if (found == -1) {
                    if ((i == (int)enumColumnNames.CATEGORY_NAME) ||
                        (i == (int)enumColumnNames.XPOS) ||
                        (i == (int)enumColumnNames.YPOS))
                        return false;

                    continue;
                }

                Debug.Assert(iSourceColumns[i] == -1);
                if (iSourceColumns[i] != -1)
                    return false;

                iSourceColumns[i] = found;
            }
            if (!bFound_POINameOrName)
                return false;

            // Collects every source column that no known name claimed. A repeated header name
            // counts here too, because only its first occurrence is mapped.
            UserColumns = new System.Collections.ArrayList();
            for (int x = 0; x < sourceColumnNames.Length; x++) {
                if (find(iSourceColumns, x) == -1) {
                    UserColumns.Add(x);
                }
            }
            return true;
        }

        /// <summary>
        /// Returns the first matching index, or -1. With ignoreLowerUpper set, both sides are
        /// upper-cased before they are compared.
        /// </summary>
        private int find(string[] array, string search, bool ignoreLowerUpper) {
            for (int i = 0; i < array.Length; i++) {
                string sz = array[i];
                if (ignoreLowerUpper) {
                    if (sz.ToUpper() == search.ToUpper())
                        return i;
                }
                else if (sz == search)
                    return i;
            }
            return -1;
        }

        private int find(string[] array, string search) {
            return find(array, search, false);
        }

        /// <summary>
        /// Used to test whether a source column index appears anywhere in iSourceColumns.
        /// </summary>
        private int find(int[] array, int search) {
            for (int i = 0; i < array.Length; i++) {
                int x = array[i];
                if (x == search)
                    return i;
            }
            return -1;
        }

        /// <summary>
        /// Allocates unmanaged strings into poi as it goes. When it rejects a record partway
        /// through, AddPoiFile still frees whatever it has allocated so far.
        /// </summary>
        public override bool parse(ref LBPoi poi, string str, string[] charSeparators) {
            string[] a = str.Split(charSeparators, StringSplitOptions.None);
            // Rows shorter than the header are rejected. Extra trailing fields are allowed but
            // never read.
            if (a.Length < sourceColumnNames.Length)
                return false;

            poi.categoryName = Marshal.StringToHGlobalUni(a[iSourceColumns[(int)enumColumnNames.CATEGORY_NAME]]);
            // NAME wins when both NAME and POI_NAME columns are present.
            if (iSourceColumns[(int)enumColumnNames.NAME] != -1) {
                poi.name = Marshal.StringToHGlobalUni(a[iSourceColumns[(int)enumColumnNames.NAME]]);
            }
            else if (iSourceColumns[(int)enumColumnNames.POI_NAME] != -1) {
                poi.name = Marshal.StringToHGlobalUni(a[iSourceColumns[(int)enumColumnNames.POI_NAME]]);
            }

            string str_x = a[iSourceColumns[(int)enumColumnNames.XPOS]];
            string str_y = a[iSourceColumns[(int)enumColumnNames.YPOS]];
            // The decimal format is inferred from the X and Y values together and then reused for
            // the entry point.
            NumberFormatInfo provider = numberProvider(str_x + str_y);
            parseCoords(ref poi.point, str_x, str_y, provider);
            // A (0,0) result, which is also what a failed parse leaves on a fresh record, rejects
            // the whole record.
            if ((poi.point.X == 0) && (poi.point.Y == 0))
                return false;

            WGS_Intern(ref poi.point);

            String entryXPos, entryYPos;
            // With both entry columns present but either value empty, the entry point is left
            // unset instead of being copied from the main point. It is converted only when it is
            // not (0,0).
            if ((iSourceColumns[(int)enumColumnNames.XPOS_ENTRY] != -1) &&
                (iSourceColumns[(int)enumColumnNames.YPOS_ENTRY] != -1)) {
                entryXPos = a[iSourceColumns[(int)enumColumnNames.XPOS_ENTRY]];
                entryYPos = a[iSourceColumns[(int)enumColumnNames.YPOS_ENTRY]];
                if ((entryXPos.Length > 0) && (entryYPos.Length > 0)) {
                    parseCoords(ref poi.entryPoint, entryXPos, entryYPos, provider);
                    if ((poi.entryPoint.X != 0) || (poi.entryPoint.Y != 0))
                        WGS_Intern(ref poi.entryPoint);
                }
            }
            else {
                // Copies the main point after its conversion, so it is not converted a second
                // time.
                poi.entryPoint = poi.point;
            }

            if (iSourceColumns[(int)enumColumnNames.MAP_LABEL] != -1) {
                poi.label = Marshal.StringToHGlobalUni(a[iSourceColumns[(int)enumColumnNames.MAP_LABEL]]);
            }
            else {
                poi.label = Marshal.StringToHGlobalUni("");
            }

            // Custom angles need both columns present and non-empty, and both values must parse as
            // short, or the record is rejected. Otherwise the defaults span 0 to 359.
            if ((iSourceColumns[(int)enumColumnNames.ANGLE_FROM] != -1) &&
                (iSourceColumns[(int)enumColumnNames.ANGLE_TO] != -1)
                && (a[iSourceColumns[(int)enumColumnNames.ANGLE_FROM]].Length > 0)
                && (a[iSourceColumns[(int)enumColumnNames.ANGLE_TO]].Length > 0)
               ) {
                if (!short.TryParse(a[iSourceColumns[(int)enumColumnNames.ANGLE_FROM]], out poi.angleFrom) ||
                    !short.TryParse(a[iSourceColumns[(int)enumColumnNames.ANGLE_TO]], out poi.angleTo))
                    return false;
            }
            else {
                poi.angleFrom = 0;
                poi.angleTo = 359;
            }


            if (iSourceColumns[(int)enumColumnNames.ACTION_TEXT] != -1) {
                poi.actionText = Marshal.StringToHGlobalUni(a[iSourceColumns[(int)enumColumnNames.ACTION_TEXT]]);
            }
            else {
                poi.actionText = Marshal.StringToHGlobalUni("");
            }

            // The process file name is stored in tel1 and its arguments in tel2. The arguments
            // column is read only when a file name column exists. Missing text fields get an
            // allocated empty string rather than being left unset.
            if (iSourceColumns[(int)enumColumnNames.PROCESS_FILENAME] != -1) {
                poi.tel1 = Marshal.StringToHGlobalUni(a[iSourceColumns[(int)enumColumnNames.PROCESS_FILENAME]]);
                if (iSourceColumns[(int)enumColumnNames.PROCESS_ARGUMENTS] != -1) {
                    poi.tel2 = Marshal.StringToHGlobalUni(a[iSourceColumns[(int)enumColumnNames.PROCESS_ARGUMENTS]]);
                }
                else {
                    poi.tel2 = Marshal.StringToHGlobalUni("");
                }
            }
            else {
                poi.tel1 = Marshal.StringToHGlobalUni("");
                poi.tel2 = Marshal.StringToHGlobalUni("");
            }

            String sz = UserData(a);
            poi.userData = Marshal.StringToHGlobalUni(sz);

            return true;
        }

        /// <summary>
        /// Builds one text from the unmapped columns in source order, turning the literal
        /// two-character sequence \n into a real newline. This also rewrites the passed-in array. A
        /// column named exactly "INFO" (case-sensitive here) goes first as bare text; every other
        /// column is appended as "NAME: value". Traced: OPEN="9-17" and then INFO="Shop" give
        /// "Shop\nOPEN: 9-17".
        /// </summary>
        String UserData(string[] attributes) {
            String userdata = "";
            String info, text;
            foreach (int i in UserColumns) {
                attributes[i] = attributes[i].Replace("\\n", "\n");
                if (sourceColumnNames[i] == "INFO") {
                    info = (userdata != "") ? "\n" : "";
                    userdata = userdata.Insert(0, attributes[i] + info);
                }
                else {
                    if (userdata != "")
                        userdata += "\n";
                    text = sourceColumnNames[i] + ": " + attributes[i];
                    userdata += text;
                }
            }
            return userdata;
        }


    }
}
