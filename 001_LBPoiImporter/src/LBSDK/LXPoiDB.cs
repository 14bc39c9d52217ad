/*
 * Declares P/Invoke entry points into kDPoiDB.dll. They cover opening a POI manager, reading and
 * editing categories and groups, adding POIs, generating POI and category files, selecting POIs by
 * name, point, rectangle or corridor, and blitting category images. Every declaration uses
 * CharSet.Unicode, so string and StringBuilder arguments are marshalled as UTF-16.
 * LBPoiDB_OpenPoiMgr returns the hPoiMgr that each other call takes first, except
 * LBPoiDB_GetVersion and LBPoiDB_Guid, and callers compare that handle with INVALID_LBPOIDB_HANDLE
 * before using it. Most calls return an LBPOIDB_RESULT and hand data back through ref parameters
 * or caller-supplied StringBuilder buffers.
 */
using System;
using System.Text;
using System.Runtime.InteropServices;
using LBSDK;
using System.Drawing;

namespace LBSDK
{
    /// <summary>
    /// Apart from its constants and the handle sentinel, the class has only static extern methods,
    /// so all POI manager state sits in the native library behind the handle.
    /// </summary>
    public class LXPoiDB
    {
        /// <summary>
        /// This must be a compile-time constant because every DllImport attribute names it; the
        /// library is located and loaded when the first of these methods is called.
        /// </summary>
        public const string strDllName = "kDPoiDB.dll";
        /// <summary>
        /// Main compares the handle from LBPoiDB_OpenPoiMgr with this value; IntPtr equality
        /// compares the address values, so a separately created IntPtr(-1) matches it.
        /// </summary>
        public static IntPtr INVALID_LBPOIDB_HANDLE = new IntPtr(-1);
        public const int ROOT = -1;
        public const int ALL = -2;

        /// <summary>
        /// The caller creates the StringBuilder and passes its capacity as size. The marshaller
        /// hands over a UTF-16 buffer and copies its text back into the builder after the call.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern void LBPoiDB_GetVersion(System.Text.StringBuilder str, int size);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_Guid(string fileName, ref int guid);

        /// <summary>
        /// Managed bool parameters are marshalled by default as four-byte Win32 BOOL values, and
        /// that includes loadUserPOI.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern IntPtr LBPoiDB_OpenPoiMgr(string dataPath, string userDataPath, bool loadUserPOI);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_Close(IntPtr hPoiMgr);

        /// <summary>
        /// This call returns an int rather than a status, so its LBPOIDB_RESULT has to be read from
        /// error after the call.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern int LBPoiDB_OpenCountry(IntPtr hPoiMgr, string fileName, string shortCut, ref LBPOIDB_RESULT error);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern int LBPoiDB_CloseCountry(IntPtr hPoiMgr, string shortCut);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_AbortSelect(IntPtr hPoiMgr);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetFileCount(IntPtr hPoiMgr, bool userData, ref int count);

        /// <summary>
        /// The native code may write up to nameSize characters into name, so nameSize must not
        /// exceed the capacity of the builder passed in.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetFile(IntPtr hPoiMgr, bool userData, int fileIndex, System.Text.StringBuilder name, int nameSize);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetCategoryCount(IntPtr hPoiMgr, bool userData, int fileIndex, string group, ref int count);

        /// <summary>
        /// One call returns several values: the name goes into the buffer, and poiCount, isGroup,
        /// isHidden and hasAction come back through ref parameters, each ref bool as a four-byte
        /// BOOL.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetCategoryInfo(IntPtr hPoiMgr, bool userData, int fileIndex, string group, int index, System.Text.StringBuilder name, int nameSize, ref int poiCount, ref bool isGroup, ref bool isHidden, ref bool hasAction);

        /// <summary>
        /// Each ref argument, including the COLORREF colour and the flag and action enums, is
        /// passed as a pointer that the native code writes to. Each StringBuilder has its own size
        /// argument.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetCategoryAll(IntPtr hPoiMgr, string categoryName, ref int zoomLevel, System.Text.StringBuilder imageFileName, int imageFileNameSize, ref int iconIndex, ref COLORREF transparentColor, ref LBPOI_CategoryFlags flags, ref int radius, ref LBPOIDB_ACTION_TYPES actionType, System.Text.StringBuilder actionValue, int actionValueSize, System.Text.StringBuilder groupName, int groupNameSize);

        /// <summary>
        /// LBCategory is passed by reference as a struct, so its managed field layout has to match
        /// the structure the native function reads.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_UpdateCategory(IntPtr hPoiMgr, ref LBCategory category);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_AddGroupForCategory(IntPtr hPoiMgr, string categoryName, string groupName, string parentGroupName);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_AddGroup(IntPtr hPoiMgr, string groupName, string parentGroupName);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetGroupCount(IntPtr hPoiMgr, string categoryName, ref int count);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetGroup(IntPtr hPoiMgr, string categoryName, int index, System.Text.StringBuilder name, int size);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_AddCategory(IntPtr hPoiMgr, ref LBCategory category);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_ClearNewCategorySet(IntPtr hPoiMgr);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GenerateCategoryFile(IntPtr hPoiMgr, bool userData, string fileName);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_AddPoi(IntPtr hPoiMgr, ref LBPoi poi);

        /// <summary>
        /// The projection enum is passed as its underlying integer, so its values have to match
        /// those the native function expects.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GeneratePoiFile(IntPtr hPoiMgr, string poiFile, LBPOIDB_TYPES type, string shortCut, kXGeoDB.kGDB_Projection projection);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_UserDataAvailable(IntPtr hPoiMgr, ref bool userPois);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetCategoryId(IntPtr hPoiMgr, string categoryName, ref int categoryId);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_FindCategory(IntPtr hPoiMgr, LBPOIDB_TYPES type, int categoryId, ref int count);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetCategory(IntPtr hPoiMgr, int index, ref int categoryId, System.Text.StringBuilder name, int size, ref bool isGroup, ref int poiCount);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SetCategory(IntPtr hPoiMgr, int categoryId, bool on);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SetCategory2(IntPtr hPoiMgr, string categoryName, bool on);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SetCategories(IntPtr hPoiMgr, bool userData, bool on);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SetAllCategories(IntPtr hPoiMgr, bool on);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_IsCategorySet(IntPtr hPoiMgr, int categoryId, ref bool on);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_IsCategorySet2(IntPtr hPoiMgr, string categoryName, ref bool on);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetAction(IntPtr hPoiMgr, int categoryId, ref LBPOIDB_ACTION_TYPES actionTyp, System.Text.StringBuilder actionValue, int actionValueSize);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SelectByCategoryAndName(IntPtr hPoiMgr, int categoryId, string poiName, ref int count);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SelectByCategoryAndName2(IntPtr hPoiMgr, int categoryId, string poiName, int maxResults, ref int count);

        /// <summary>
        /// System.Drawing.Point is a struct of two ints, so ref Point passes a pointer to its X and
        /// Y pair.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SelectByCategoryAndNameAndPoint(IntPtr hPoiMgr, int categoryID, string poiName, ref Point point, int maxResults, ref int count);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SelectNearPoint(IntPtr hPoiMgr, ref Point point, int maxResults, ref int count);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SelectNearPointWithAngle(IntPtr hPoiMgr, ref Point point, int angle, int maxResults, ref int count);

        /// <summary>
        /// CppRect travels by reference, so its layout has to match the rectangle the native
        /// function reads.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SelectInRect(IntPtr hPoiMgr, ref CppRect rect, int zoomLevel, int maxResults, ref int count);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SelectInCorridor(IntPtr hPoiMgr, ref LBPoiCorridor corridor, ref int count);

        /// <summary>
        /// routePoints is a raw pointer that the caller supplies, for example from
        /// Marshal.AllocHGlobal or a pinned array, and it has to stay valid until the call returns.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SelectInCorridor2(IntPtr hPoiMgr, IntPtr routePoints, int width, ref int count);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_SelectInCorridor3(IntPtr hPoiMgr, IntPtr routePoints, int width, int categoryId, ref int count);

        /// <summary>
        /// The LBPoi passed by reference is filled in place. This call picks a POI by an int index,
        /// while LBPoiDB_Get2 picks one by set, id and categoryId.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_Get(IntPtr hPoiMgr, int index, ref LBPoi poi);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_Get2(IntPtr hPoiMgr, int set, int id, int categoryId, ref LBPoi poi);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetMapPoi(IntPtr hPoiMgr, int index, ref LBMapPoi poi);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_GetCorridorPoi(IntPtr hPoiMgr, int index, ref LBCorridorPoi poi);


        /// <summary>
        /// Returns an int rather than an LBPOIDB_RESULT, and fills iconInfo through the reference.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern int LBPoiDB_GetIconInfo(IntPtr hPoiMgr, int categoryId, ref LBIconInfo iconInfo);

        /// <summary>
        /// hDc passes through as a raw handle, and grey and withFrame are marshalled as four-byte
        /// BOOLs. LBPoiDB_Blit2 below adds an int scale argument.
        /// </summary>
        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_Blit(IntPtr hPoiMgr, int categoryId, IntPtr hDc, int x, int y, bool grey, bool withFrame);

        [DllImport(LXPoiDB.strDllName, CharSet = CharSet.Unicode)]
        public static extern LBPOIDB_RESULT LBPoiDB_Blit2(IntPtr hPoiMgr, int categoryId, IntPtr hDc, int x, int y, int scale, bool grey, bool withFrame);
    }
}
