using System;
using System.Runtime.InteropServices;
using System.Drawing;


namespace LBSDK
{
    #region public datastructures

    /// <summary>
    /// read rect
    /// </summary>
    public struct CppRect
    {
        /// <summary>
        /// Edges are inclusive on all four sides, unlike System.Drawing.Rectangle whose right and
        /// bottom lie outside it.
        /// </summary>
        public int left;
        public int top;
        public int right;
        public int bottom;

        public CppRect(int left, int top, int right, int bottom)
        {
            this.left = left;
            this.top = top;
            this.right = right;
            this.bottom = bottom;
        }
        /// <summary>
        /// Right and Bottom of a Rectangle are X+Width and Y+Height, so a 10x5 rectangle at 0,0
        /// becomes 0,0,10,5 and Contains then accepts x=10 and y=5.
        /// </summary>
        public CppRect(System.Drawing.Rectangle other)
        {
            left = other.Left;
            top = other.Top;
            right = other.Right;
            bottom = other.Bottom;
        }

        /// <summary>
        /// check, if rect(piont) contains a point
        /// \in [left, right]     * [top, bottom]
        /// </summary>
        /// <param name="pt"></param>
        /// <returns></returns>
        public bool Contains(System.Drawing.Point pt)
        {
            // A point on the right or bottom edge counts as inside.
            return (pt.X >= left && pt.X <= right && pt.Y >= top && pt.Y <= bottom);
        }
    }

    /// <summary>
    /// colorref struct wie unter windows
    /// </summary>
    public struct COLORREF
    {
        /// <summary>
        /// red value
        /// </summary>
        public byte R;
        /// <summary>
        /// green value
        /// </summary>
        public byte G;
        /// <summary>
        /// blue value
        /// </summary>
        public byte B;
        /// <summary>
        /// reserved alpha value for future use 
        /// </summary>
        public byte dummy;


        /// <summary>
        /// cplusplus conform constructor with r,g,b as parameter list
        /// </summary>
        /// <param name="r"></param>
        /// <param name="g"></param>
        /// <param name="b"></param>
        public COLORREF(byte r, byte g, byte b)
        {
            // The fourth byte is always cleared so the packed value has no stray high bits.
            R = r; G = g; B = b;
            dummy = 0;
        }
        /// <summary>
        /// .NET conform constructor
        /// </summary>
        /// <param name="col"></param>
        public COLORREF(System.Drawing.Color col)
        {
            R = col.R; G = col.G; B = col.B;
            dummy = 0;
        }

        /// <summary>
        /// cplusplus conform version to set color
        /// </summary>
        /// <param name="r"></param>
        /// <param name="g"></param>
        /// <param name="b"></param>
        public void SetRGB(byte r, byte g, byte b)
        {
            R = r; G = g; B = b;
            dummy = 0;
        }

        /// <summary>
        /// set the color
        /// </summary>
        /// <param name="col"></param>
        public void SetColor(System.Drawing.Color col)
        {
            R = col.R; G = col.G; B = col.B;
            dummy = 0;
        }

        /// <summary>
        /// get the color within a reference parameter
        /// </summary>
        /// <param name="col"></param>
        public void GetColor(ref System.Drawing.Color col)
        {
            // Alpha is not stored, so the returned color is always fully opaque.
            col = Color.FromArgb(R, G, B);
        }

        /// <summary>
        /// returns a struct Color
        /// </summary>
        /// <returns></returns>
        public System.Drawing.Color GetColor()
        {
            return Color.FromArgb(R, G, B);
        }

        /// <summary>
        /// returns the bitmap of the color as type uint32
        /// </summary>
        /// <returns></returns>
        public UInt32 ToUInt()
        {
            // Packs as 0x00BBGGRR with red in the lowest byte, e.g. R=0x12, G=0x34, B=0x56 gives
            // 0x00563412; this is the form the uint color fields expect.
            return (UInt32)B << 16 | (UInt32)G << 8 | (UInt32)R;
        }
    }

    #endregion public datastructures

    #region internal datastructures

    /// <summary>
    /// image information
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct LBIconInfo
    {
        /// <summary>
        /// width of icon
        /// </summary>
        public int iconWidth;
        /// <summary>
        /// height of icon
        /// </summary>
        public int iconHeight;
        /// <summary>
        /// width of whole bitmap
        /// </summary>
        public int frameWidth;
        /// <summary>
        /// height of whole bitmap
        /// </summary>
        public int frameHeight;
        /// <summary>
        /// hotspot of the bitmap
        /// </summary>
        public int hotspotLeft;
        /// <summary>
        /// hotspot of the bitmap
        /// </summary>
        public int hotspotTop;
    }


    /// <summary>
    /// font structure for TTF
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct LBFont
    {
        /// <summary>
        /// font size
        /// </summary>
        public int size;
        /// <summary>
        /// font style
        /// </summary>
        public int style;
        /// <summary>
        /// color
        /// </summary>
        public uint color; // LBPOI_COLOR
        /// <summary>
        /// bg color
        /// </summary>
        public uint bgColor; // LBPOI_COLOR
        /// <summary>
        /// bg mode
        /// </summary>
        public int bgMode;
    }

    ///<summary>
    ///category structure
    ///</summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct LBCategory
    {
        /// <summary>
        /// name of category
        /// </summary>
        public IntPtr name;
        /// <summary>
        /// font
        /// </summary>
        public LBFont font;
        /// <summary>
        /// name of categorygroup
        /// </summary>
        public IntPtr groupName;
        /// <summary>
        /// zoom level
        /// </summary>
        public int zoomLevel;
        /// <summary>
        /// flags
        /// </summary>
        public LBPOI_CategoryFlags flags;
        /// <summary>
        /// image file name
        /// </summary>
        public IntPtr imageFileName;
        /// <summary>
        /// transparent color
        /// </summary>
        public uint transparentColor; //LBPOI_COLOR
        /// <summary>
        /// icon rect
        /// </summary>
        public CppRect iconRect;
        /// <summary>
        /// hot spot
        /// </summary>
        public Point iconHotSpot;
        /// <summary>
        /// radius
        /// </summary>
        public int radius;
        /// <summary>
        /// action type
        /// </summary>
        public LBPOIDB_ACTION_TYPES actionType;
        /// <summary>
        /// action
        /// </summary>
        public IntPtr action;
    };

    ///<summary>
    ///intern categories poi (InfoPoi) structure
    ///</summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct LBPoi
    {
        /// <summary>
        /// position
        /// </summary>
        public Point point;
        /// <summary>
        /// entry point 
        /// </summary>
        public Point entryPoint;
        /// <summary>
        /// angle from
        /// </summary>
        public short angleFrom;
        /// <summary>
        /// angle to
        /// </summary>
        public short angleTo;
        /// <summary>
        /// reserved
        /// </summary>
        public short reserved;
        /// <summary>
        /// time restriction count
        /// </summary>
        public short timeRestrictionCount;
        /// <summary>
        /// distance
        /// </summary>
        public int distance;
        /// <summary>
        /// pointer to name
        /// </summary>
        public IntPtr name;
        /// <summary>
        /// pointer to label (name entry)
        /// </summary>
        public IntPtr label;
        /// <summary>
        /// category name
        /// </summary>
        public IntPtr categoryName;
        /// <summary>
        /// user data
        /// </summary>
        public IntPtr userData;
        /// <summary>
        /// ZIP
        /// </summary>
        public IntPtr zip;
        /// <summary>
        /// city
        /// </summary>
        public IntPtr city;
        /// <summary>
        /// suburb
        /// </summary>
        public IntPtr suburb;
        /// <summary>
        /// street
        /// </summary>
        public IntPtr street;
        /// <summary>
        /// number
        /// </summary>
        public IntPtr number;
        /// <summary>
        /// phone1
        /// </summary>
        public IntPtr tel1;
        /// <summary>
        /// phone2
        /// </summary>
        public IntPtr tel2;
        /// <summary>
        /// email
        /// </summary>
        public IntPtr email;
        /// <summary>
        /// time restriction pointer
        /// </summary>
        public IntPtr timeRestrictions;
        /// <summary>
        /// action text
        /// </summary>
        public IntPtr actionText;
    }

    /// <summary>
    /// corridor
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct LBPoiCorridor
    {
        /// <summary>
        /// polyline
        /// </summary>
        public IntPtr polyline;
        /// <summary>
        /// polyline size
        /// </summary>
        public int polylineSize;
        /// <summary>
        /// width
        /// </summary>
        public int width;
    }

    ///<summary>
    ///poi found within a corridor
    ///</summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct LBCorridorPoi
    {
        /// <summary>
        /// set
        /// </summary>
        public int set;
        /// <summary>
        /// id
        /// </summary>
        public int id;
        /// <summary>
        /// category
        /// </summary>
        public int category;
        /// <summary>
        /// position
        /// </summary>
        public Point point;
        /// <summary>
        /// distance
        /// </summary>
        public int distance;
        /// <summary>
        /// pointer to label
        /// </summary>
        public IntPtr label;
    }

    ///<summary>
    ///intern map poi structure
    ///</summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct LBMapPoi
    {
        /// <summary>
        /// set
        /// </summary>
        public int set;
        /// <summary>
        /// id
        /// </summary>
        public int id;
        /// <summary>
        /// category
        /// </summary>
        public int category;
        /// <summary>
        /// position
        /// </summary>
        public Point point;
        /// <summary>
        /// texture
        /// </summary>
        public IntPtr texture;
        /// <summary>
        /// pointer to label
        /// </summary>
        public IntPtr label;
    }

    ///<summary>
    ///time restriction (array as last part of an InfoPoi)
    ///</summary>
    [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Ansi)]
    public struct LBTimeRestriction
    {
        /// <summary>
        /// Holds LBTimeRestrictionType flags; the filler short pads type to four bytes so begin
        /// starts at offset 4 and the struct is 12 bytes.
        /// </summary>
        public short type;
        public short filler;
        public int begin;
        public int end;
    }

    #endregion internal data structures

    #region DLL data values


    #region result values

    /// <summary>
    /// Values above zero still mean success, zero is plain success and all errors are negative, so
    /// test for result &lt; 0 rather than result != 0.
    /// </summary>
    public enum LBPOIDB_RESULT
    {
        /// <summary>
        /// Positive success code: the query found results but stopped at the maximum count.
        /// </summary>
        LBPOIDB_OK_EXCEED_MAX = 1,		                        // if query exceed the max return value (in query anchor found)
        LBPOIDB_OK = 0,
        LBPOIDB_INVALID_HANDLE = (-1),		                    // handle is 0 (or some other out-of-range value)
        LBPOIDB_INVALID_COUNTRY_HANDLE = (-2),	                // no active country handle ( == 0 )
        LBPOIDB_STILL_RUNNING = (-3),                           // process is still running thus this value can be returned on a ???Close() call
        LBPOIDB_ERROR = (-4),
        LBPOIDB_UNKNOWEN_ERROR = (-5),
        LBPOIDB_COUNTRY_NOT_OPENED = (-6),
        LBPOIDB_GENERATOR_DESTINATION_FILE_NAME_IS_EMPTY = (-7),
        LBPOIDB_GENERATOR_NOT_OPENED = (-8),
        LBPOIDB_GENERATOR_NO_POI_ADDED = (-9),
        LBPOIDB_GENERATOR_INDEX_NOT_WRITTEN = (-10),
        LBPOIDB_GENERATOR_CHUNKS_NOT_WRITTEN = (-11),
        LBPOIDB_GENERATOR_CATEGORIES_NOT_WRITTEN = (-12),
        LBPOIDB_GENERATOR_BITMAPS_NOT_WRITTEN = (-13),
        LBPOIDB_GENERATOR_CATEGORY_EMPTY = (-14),
        LBPOIDB_GENERATOR_ILLEGAL_POI_TYPE = (-15),
        LBPOIDB_GENERATOR_SHORTCUT_TOO_LONG = (-16),            // occurs if a shortcut name is too long
        LBPOIDB_CATEGORY_NOT_FOUND = (-17),		                // category not found
        LBPOIDB_NAME_NOT_FOUND = (-18),		                    // name not found
        LBPOIDB_DUPLICATE_CATEGORY = (-19),	                    // the category is already founds
        LBPOIDB_CATEGORY_IMAGE_NOT_FOUND = (-20),	            // image for category not found
        LBPOIDB_DIFFERENT_CATEGORYSET = (-21),	                // the categories in the category set are not the same
        LBPOIDB_UNKNOWN_FILEFORMAT = (-22),	                    // unknown fileformat (category file )
        LBPOIDB_FILE_NOT_READ = (-23),		                    // file can not be read
        LBPOIDB_UNKNOWN_FILE_VERSION = (-24),	                // unkown file version
        LBPOIDB_POIS_CATEGORY_MISMATCH = (-25),	                // poi and category file don't match
        LBPOIDB_POIS_COUNTRY_MISMATCH = (-26),	                // poi and active country don't match
        LBPOIDB_NOT_FOUND = (-27),	                            // name and/or category of query not found
        LBPOIDB_CATEGORY_NOT_OPENED = (-28),	                // category file not open
        LBPOIDB_UNKNOWN_FILEEXTENSION = (-29),	                // unknown file extention (suffix)
        LBPOIDB_INVALID_IMAGE_INDEX = (-30),	                // invalid image index in image set
        LBPOIDB_NOT_RUNNING = (-31),		                    // running process required
        LBPOIDB_ABORTED = (-32),		                        // running process has been aborted
        LBPOIDB_UNKNOWN_PROJECTION = (-33),	                    // unknown projection in load ressource
        LBPOIDB_INCONSISTENT_PROJECTIONS = (-34),               // inconsistent projections in load resource

        /// <summary>
        /// The numbering continues without gaps from -1 to -47; new codes must not reuse an
        /// existing value.
        /// </summary>
        LBPOIDB_INVALID_HEADER = (-35),		                    // header is invalid (too small, eg)
        LBPOIDB_INVALID_BMPFILE = (-36),	                    // invalid bmp/icon/bmpset file
        LBPOIDB_BMPFILE_NOT_LOADED = (-37),	                    // a bmp is not loaded
        LBPOIDB_OUT_OF_MEMORY_1 = (-38),	                    // not enough memory for index to be generated
        LBPOIDB_INVALID_CATEGORY_SET = (-39),	                // the current open category set is destroyed
        LBPOIDB_NOT_SUPPORTED = (-40),		                    // file version not supported
        LBPOIDB_FILE_NOT_FOUND = (-41),		                    // file not found

        LBPOIDB_GROUP_NOT_FOUND = (-42),	                    // group not found
        LBPOIDB_CATEGORY_SET_IS_HIDDEN = (-43),	                // category set is hidden
        LBPOIDB_ICON_BLIT_FAILED = (-44),	                    // if blit of icon fails
        LBPOIDB_DUPLICATE_GROUP = (-45),
        LBPOIDB_GENERATOR_GROUP_EMPTY = (-46),
        LBPOIDB_COUNTRY_NOT_FOUND = (-47),		                    // country not found

        /// <summary>
        /// Deliberately set apart from the contiguous range of error codes.
        /// </summary>
        LBPOIDB_TODO_ERROR = (-100)
    }
    #endregion result values

    #region other constants

    public enum LBPOIDB_PROJECTIONS
    {
        LBPOIDB_PJ_UNKNOWN = (-1),
        LBPOIDB_PJ_LAMBERT = 0,
        LBPOIDB_PJ_MERCATOR = 1
    }

    /// <summary>
    /// NONE and ALL lie outside the range counted by TYPE_COUNT, which equals the number of real
    /// types 0 to 2.
    /// </summary>
    public enum LBPOIDB_TYPES
    {
        LBPOIDB_TYPE_NONE = (-1),
        LBPOIDB_TYPE_STANDARD = 0,
        LBPOIDB_TYPE_USER = 1,
        LBPOIDB_TYPE_ACTION = 2,
        LBPOIDB_TYPE_COUNT = 3,
        LBPOIDB_TYPE_ALL = 4
    }

    /* category flags */

    public enum LBPOI_CategoryFlags
    {
        /// <summary>
        /// Bit flags; further flags must use distinct single bits so they can be combined with
        /// Hidden.
        /// </summary>
        LBPOI_CF_None = 0,
        LBPOI_CF_Hidden = 0x01
    }

    #endregion

    #region actions

    public enum LBPOIDB_ACTION_TYPES
    {
        LBPOIDB_AT_NONE = 0,
        /// <summary>
        /// These are plain values, not bit flags: 0x0003 is its own action and not a combination of
        /// 0x0001 and 0x0002.
        /// </summary>
        LBPOIDB_AT_SAY_ATTENTION =	    0x0001,
        LBPOIDB_AT_MESSAGEBOX =	        0x0002,
        LBPOIDB_AT_MESSAGEBOX_WITH_BEEP = 0x0003,
        LBPOIDB_AT_MESSAGEBOX_WITH_ALERT = 0x0004,
        LBPOIDB_AT_MESSAGEBOX_WITH_SAY_ATTENTION = 0x0005,
        LBPOIDB_AT_INFOLINE_WITH_SAY_ATTENTION = 0x0006,
        LBPOIDB_AT_INFOLINE_WITH_BEEP = 0x0007,
        LBPOIDB_AT_SHOW_IMAGE =		    0x0008,
        LBPOIDB_AT_SHOW_POI_IMAGE =		0x0009,
        LBPOIDB_AT_ZOOM = 0x000A,
        LBPOIDB_AT_START_PROCESS = 0x000B
    };

    #endregion actions

    #region time restrictions

    /// <summary>
    /// Single-bit values meant to be ORed together, e.g. Monday and Friday give 0x0022; the field
    /// in LBTimeRestriction is a short, so every flag must stay below 0x8000.
    /// </summary>
    public enum LBTimeRestrictionType
    {
        LBPOIDB_TT_UNDEFINED = 0,
        LBPOIDB_TT_SUNDAY = 0x0001,
        LBPOIDB_TT_MONDAY = 0x0002,
        LBPOIDB_TT_TUESDAY = 0x0004,
        LBPOIDB_TT_WEDNESDAY = 0x0008,
        LBPOIDB_TT_THURSDAY = 0x0010,
        LBPOIDB_TT_FRIDAY = 0x0020,
        LBPOIDB_TT_SATURDAY = 0x0040,
        LBPOIDB_TT_HOLIDAY = 0x0080,
        LBPOIDB_TT_DAILY = 0x0100,
        LBPOIDB_TT_MONTHLY = 0x0200,
        LBPOIDB_TT_YEARLY = 0x0400,
        LBPOIDB_TT_EVEN = 0x0800,
        LBPOIDB_TT_ODD = 0x1000,
        LBPOIDB_TT_FIXED_DATE = 0x2000,
        LBPOIDB_TT_ALWAYS = 0x4000
    }

    #endregion

    #endregion
}
