/*
 * Declares the managed binding to the native geographic database library named by strDllName:
 * static extern entry points plus the structs and enums they exchange, whose field order and types
 * must mirror native memory exactly. Handles travel as IntPtr values. kGDB_StartGeoDB yields a
 * database handle used to open countries, convert coordinates and open sessions, and the session
 * handle then drives the node, edge, place, street, text and time lookups. Most lookups return a
 * raw IntPtr that the caller reads with Marshal into one of the structs here, and any IntPtr
 * fields inside those structs must be read the same way. kGDB_EdgeReference is the only struct
 * with behaviour (comparison and copying), and kGDB_Get_Country is the only import wrapped to
 * return a managed string.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;
using System.Drawing;

namespace LBSDK
{
	/// <summary>
	/// Has no instance state: everything inside is a nested type, the library-name constant, a
	/// static extern import or one static wrapper.
	/// </summary>
	public class kXGeoDB
	{
		/// <summary>
		/// Attribute arguments must be compile-time constants, which is why this is const. Every
		/// import names it, so renaming it retargets them all. The runtime resolves the library on
		/// the first call to any import and throws DllNotFoundException if it cannot load it, or
		/// EntryPointNotFoundException if a named export is absent.
		/// </summary>
		public const string strDllName = "kDGeoDB.dll";

        /// <summary>
        /// Under CharSet.Unicode the StringBuilder is marshaled as a writable UTF-16 buffer sized
        /// from its Capacity, so pass a sizeVersion no larger than that Capacity, for example new
        /// StringBuilder(64) with 64.
        /// </summary>
        [DllImport(strDllName, CharSet = CharSet.Unicode)]
        public static extern uint kGDB_GetVersion(StringBuilder strVersion, int sizeVersion); // (kCHAR* strVersion, tInt32 sizeVersion)

		/// <summary>
		/// With sequential layout Marshal.SizeOf gives 12 bytes: 8 for the embedded node reference,
		/// 1 for the edge byte and 3 bytes of padding to the 4-byte alignment of nref_tile. Use
		/// that per-element size when sizing native buffers of these references.
		/// </summary>
		public struct kGDB_EdgeReference
		{
			/// <summary>
			/// Embedded by value, so assigning or passing this struct copies the three node fields
			/// along with it.
			/// </summary>
			public kGDB_NodeReference eref_node;
			public byte eref_edge;
			
			/// <summary>
			/// Produces the same result as plain struct assignment. It lists the fields one by one,
			/// just as Copy does, so a field added to either struct must be added here and in Copy.
			/// </summary>
			public kGDB_EdgeReference(kGDB_EdgeReference other)
			{
				eref_node.nref_country = other.eref_node.nref_country;
				eref_node.nref_tile = other.eref_node.nref_tile;
				eref_node.nref_node = other.eref_node.nref_node;
				eref_edge = other.eref_edge;
			}
			
			/// <summary>
			/// The parameter order (country, tile, node, edge) differs from the field order in
			/// kGDB_NodeReference (tile, node, country). For example, new kGDB_EdgeReference(3,
			/// 1200, 7, 2) sets nref_country 3, nref_tile 1200, nref_node 7 and eref_edge 2.
			/// </summary>
			public kGDB_EdgeReference(short country, int tile, short node, byte edge)
			{
				eref_node.nref_country = country;
				eref_node.nref_tile = tile;
				eref_node.nref_node = node;
				eref_edge = edge;
			}

			/// <summary>
			/// Returns true as soon as any of the four fields is nonzero.
			/// default(kGDB_EdgeReference) gives false, while (0, 0, 0, 1) gives true because of
			/// the edge byte alone.
			/// </summary>
			public bool HasEdge()
			{
				return (eref_node.nref_country != 0 ||
					eref_node.nref_tile != 0 ||
					eref_node.nref_node != 0 ||
					eref_edge != 0);
			}

			/// <summary>
			/// An overload, not an override of object.Equals, so Dictionary keys and other code
			/// that calls Equals(object) still use ValueType's default comparison. Taking the
			/// argument by ref avoids copying it, but the argument must be an assignable variable.
			/// </summary>
			public bool Equals(ref kGDB_EdgeReference other)
			{
				return (eref_node.nref_country == other.eref_node.nref_country &&
					eref_node.nref_tile == other.eref_node.nref_tile &&
					eref_node.nref_node == other.eref_node.nref_node &&
					eref_edge == other.eref_edge);
			}

			/// <summary>
			/// Same test as Equals without eref_edge. For example, (1, 50, 4, 0) and (1, 50, 4, 3)
			/// are equal here but not under Equals, because they share a node reference and differ
			/// only in the edge byte.
			/// </summary>
			public bool EqualsNode(ref kGDB_EdgeReference other)
			{
				return (eref_node.nref_country == other.eref_node.nref_country &&
					eref_node.nref_tile == other.eref_node.nref_tile &&
					eref_node.nref_node == other.eref_node.nref_node);
			}

			/// <summary>
			/// Overwrites this instance in place. Because this is a struct, calling it on a value
			/// taken from a property, or on a temporary, changes only that copy and not the stored
			/// value.
			/// </summary>
			public void Copy(ref kGDB_EdgeReference other)
			{
				eref_node.nref_country = other.eref_node.nref_country;
				eref_node.nref_tile = other.eref_node.nref_tile;
				eref_node.nref_node = other.eref_node.nref_node;
				eref_edge = other.eref_edge;
			}
		}
		/// <summary>
		/// Backed by int, so it takes four bytes as the first field of kGDB_LocationType.
		/// </summary>
		public enum Location_MainType : int
		{
			Loc_A = 0,
			Loc_L = 1,
			Loc_P = 2,
		}
		/// <summary>
		/// Each ushort count is followed by a pointer, so the marshaler inserts 2 bytes of padding
		/// in a 32-bit process and 6 in a 64-bit one. Reordering the fields would change every
		/// offset.
		/// </summary>
		public struct kGDB_All_LaneInfo
		{
			public ushort all_pos_count;
			public IntPtr   all_pos_lane;
			public ushort all_neg_count;
			public IntPtr   all_neg_lane;
		}
		/// <summary>
		/// Holds two kGDB_OneWay_ProhibitedManeuver values inline, so its size is twice theirs and
		/// depends on process bitness through their IntPtr fields.
		/// </summary>
		public struct kGDB_All_ProhibitedManeuver
		{
			public kGDB_OneWay_ProhibitedManeuver m_pos;
			public kGDB_OneWay_ProhibitedManeuver m_neg;
		}
		public struct kGDB_All_Signpost
		{
			public uint all_count;
			public IntPtr   all_sign;
		}
		/// <summary>
		/// Holds a single uint and is embedded by value twice in kGDB_Edge_Additional, where each
		/// copy takes 4 bytes. Adding a field here would move every later field of that struct.
		/// </summary>
		public struct kGDB_Bifurkation
		{ // >>> Dummy <<< //
			public uint dummy;
		}
		/// <summary>
		/// Mixes uint fields with pointer-sized fields, so offsets depend on bitness. For example,
		/// city_streets sits at offset 8 in a 32-bit process but at 16 in a 64-bit one, after 4
		/// padding bytes before city_name.
		/// </summary>
		public struct kGDB_City
		{
			public uint city_index;
			public IntPtr city_name;
			public uint city_streets;
			public uint city_count;
			public IntPtr city_zipx;
			public uint city_o1_name;
			public int city_x;
			public int city_y;
			public int city_timezone;
			public uint city_dst_method;
			public uint city_reserved;
			public uint city_name2;
			public uint city_o7_name;
		}
		/// <summary>
		/// Members without a value take the previous value plus one. The explicit 32 and 37 leave
		/// 31 and 36 unassigned, and the last member evaluates to 250, so every value fits the
		/// byte-sized fields gfx_country and m_country; nref_country is a short. C# accepts
		/// duplicate values silently, so a member inserted before an explicit value can collide
		/// with it.
		/// </summary>
		public enum kGDB_Countries : int
		{
			kGDB_Country_D = 0,
			kGDB_Country_A,
			kGDB_Country_CH,
			kGDB_Country_L,
			kGDB_Country_B,
			kGDB_Country_NL,
			kGDB_Country_F,
			kGDB_Country_E,
			kGDB_Country_I,
			kGDB_Country_DK,
			kGDB_Country_ISL,
			kGDB_Country_AND,
			kGDB_Country_FRO,
			kGDB_Country_P,
			kGDB_Country_S,
			kGDB_Country_N,
			kGDB_Country_GB,
			kGDB_Country_LIE,
			kGDB_Country_MCO,
			kGDB_Country_SMR,
			kGDB_Country_VAT,
			kGDB_Country_AL,
			kGDB_Country_ARM,
			kGDB_Country_AZE,
			kGDB_Country_BY,
			kGDB_Country_BIH,
			kGDB_Country_BG,
			kGDB_Country_HR,
			kGDB_Country_CYP,
			kGDB_Country_CZ,
			kGDB_Country_EST,
			/// <summary>
			/// Pins this member and the three implicit ones after it. A member added above only
			/// shifts values up to here, and could make the preceding member reach 32 as well.
			/// </summary>
			kGDB_Country_FIN = 32,
			kGDB_Country_GE,
			kGDB_Country_GR,
			kGDB_Country_H,
			/// <summary>
			/// Skips 36, so the values in this group restart from 37 no matter what precedes it.
			/// </summary>
			kGDB_Country_IRL = 37,
			kGDB_Country_LV,
			kGDB_Country_LT,
			kGDB_Country_MK,
			kGDB_Country_M,
			kGDB_Country_MD,
			kGDB_Country_PL,
			kGDB_Country_RO,
			kGDB_Country_RUS,
			kGDB_Country_KAZ,
			kGDB_Country_SK,
			kGDB_Country_SLO,
			kGDB_Country_TR,
			kGDB_Country_UA,
			kGDB_Country_SRB,
			kGDB_Country_MNE,
			/// <summary>
			/// The implicit value after MNE (52) would also be 53. Writing it out keeps the long
			/// block below fixed even if members above change.
			/// </summary>
			kGDB_Country_ABW = 53,
			kGDB_Country_AFG,
			kGDB_Country_AGO,
			kGDB_Country_AIA,
			kGDB_Country_ALA,
			kGDB_Country_ARE,
			kGDB_Country_ARG,
			kGDB_Country_ASM,
			kGDB_Country_ATA,
			kGDB_Country_ATF,
			kGDB_Country_ATG,
			kGDB_Country_AUS,
			kGDB_Country_BDI,
			kGDB_Country_BEN,
			kGDB_Country_BES,
			kGDB_Country_BFA,
			kGDB_Country_BGD,
			kGDB_Country_BHR,
			kGDB_Country_BHS,
			kGDB_Country_BLM,
			kGDB_Country_BLZ,
			kGDB_Country_BMU,
			kGDB_Country_BOL,
			kGDB_Country_BRA,
			kGDB_Country_BRB,
			kGDB_Country_BRN,
			kGDB_Country_BTN,
			kGDB_Country_BVT,
			kGDB_Country_BWA,
			kGDB_Country_CAF,
			kGDB_Country_CAN,
			kGDB_Country_CCK,
			kGDB_Country_CHL,
			kGDB_Country_CHN,
			kGDB_Country_CIV,
			kGDB_Country_CMR,
			kGDB_Country_COD,
			kGDB_Country_COG,
			kGDB_Country_COK,
			kGDB_Country_COL,
			kGDB_Country_COM,
			kGDB_Country_CPV,
			kGDB_Country_CRI,
			kGDB_Country_CUB,
			kGDB_Country_CUW,
			kGDB_Country_CXR,
			kGDB_Country_CYM,
			kGDB_Country_DJI,
			kGDB_Country_DMA,
			kGDB_Country_DOM,
			kGDB_Country_DZA,
			kGDB_Country_ECU,
			kGDB_Country_EGY,
			kGDB_Country_ERI,
			kGDB_Country_ESH,
			kGDB_Country_ETH,
			kGDB_Country_FJI,
			kGDB_Country_FLK,
			kGDB_Country_FSM,
			kGDB_Country_GAB,
			kGDB_Country_GGY,
			kGDB_Country_GHA,
			kGDB_Country_GIB,
			kGDB_Country_GIN,
			kGDB_Country_GLP,
			kGDB_Country_GMB,
			kGDB_Country_GNB,
			kGDB_Country_GNQ,
			kGDB_Country_GRD,
			kGDB_Country_GRL,
			kGDB_Country_GTM,
			kGDB_Country_GUF,
			kGDB_Country_GUM,
			kGDB_Country_GUY,
			kGDB_Country_HKG,
			kGDB_Country_HMD,
			kGDB_Country_HND,
			kGDB_Country_HTI,
			kGDB_Country_IDN,
			kGDB_Country_IMN,
			kGDB_Country_IND,
			kGDB_Country_IOT,
			kGDB_Country_IRN,
			kGDB_Country_IRQ,
			kGDB_Country_ISR,
			kGDB_Country_JAM,
			kGDB_Country_JEY,
			kGDB_Country_JOR,
			kGDB_Country_JPN,
			kGDB_Country_KEN,
			kGDB_Country_KGZ,
			kGDB_Country_KHM,
			kGDB_Country_KIR,
			kGDB_Country_KNA,
			kGDB_Country_KOR,
			kGDB_Country_KWT,
			kGDB_Country_LAO,
			kGDB_Country_LBN,
			kGDB_Country_LBR,
			kGDB_Country_LBY,
			kGDB_Country_LCA,
			kGDB_Country_LKA,
			kGDB_Country_LSO,
			kGDB_Country_MAC,
			kGDB_Country_MAF,
			kGDB_Country_MAR,
			kGDB_Country_MDG,
			kGDB_Country_MDV,
			kGDB_Country_MEX,
			kGDB_Country_MHL,
			kGDB_Country_MLI,
			kGDB_Country_MMR,
			kGDB_Country_MNG,
			kGDB_Country_MNP,
			kGDB_Country_MOZ,
			kGDB_Country_MRT,
			kGDB_Country_MSR,
			kGDB_Country_MTQ,
			kGDB_Country_MUS,
			kGDB_Country_MWI,
			kGDB_Country_MYS,
			kGDB_Country_MYT,
			kGDB_Country_NAM,
			kGDB_Country_NCL,
			kGDB_Country_NER,
			kGDB_Country_NFK,
			kGDB_Country_NGA,
			kGDB_Country_NIC,
			kGDB_Country_NIU,
			kGDB_Country_NPL,
			kGDB_Country_NRU,
			kGDB_Country_NZL,
			kGDB_Country_OMN,
			kGDB_Country_PAK,
			kGDB_Country_PAN,
			kGDB_Country_PCN,
			kGDB_Country_PER,
			kGDB_Country_PHL,
			kGDB_Country_PLW,
			kGDB_Country_PNG,
			kGDB_Country_PRI,
			kGDB_Country_PRK,
			kGDB_Country_PRY,
			kGDB_Country_PSE,
			kGDB_Country_PYF,
			kGDB_Country_QAT,
			kGDB_Country_REU,
			kGDB_Country_RWA,
			kGDB_Country_SAU,
			kGDB_Country_SDN,
			kGDB_Country_SEN,
			kGDB_Country_SGP,
			kGDB_Country_SGS,
			kGDB_Country_SHN,
			kGDB_Country_SJM,
			kGDB_Country_SLB,
			kGDB_Country_SLE,
			kGDB_Country_SLV,
			kGDB_Country_SOM,
			kGDB_Country_SPM,
			kGDB_Country_SSD,
			kGDB_Country_STP,
			kGDB_Country_SUR,
			kGDB_Country_SWZ,
			kGDB_Country_SXM,
			kGDB_Country_SYC,
			kGDB_Country_SYR,
			kGDB_Country_TCA,
			kGDB_Country_TCD,
			kGDB_Country_TGO,
			kGDB_Country_THA,
			kGDB_Country_TJK,
			kGDB_Country_TKL,
			kGDB_Country_TKM,
			kGDB_Country_TLS,
			kGDB_Country_TON,
			kGDB_Country_TTO,
			kGDB_Country_TUN,
			kGDB_Country_TUV,
			kGDB_Country_TWN,
			kGDB_Country_TZA,
			kGDB_Country_UGA,
			kGDB_Country_UMI,
			kGDB_Country_URY,
			kGDB_Country_USA,
			kGDB_Country_UZB,
			kGDB_Country_VCT,
			kGDB_Country_VEN,
			kGDB_Country_VGB,
			kGDB_Country_VIR,
			kGDB_Country_VNM,
			kGDB_Country_VUT,
			kGDB_Country_WLF,
			kGDB_Country_WSM,
			kGDB_Country_YEM,
			kGDB_Country_ZAF,
			kGDB_Country_ZMB,
			/// <summary>
			/// Evaluates to 250: ABW is 53 and this member comes 197 places later.
			/// </summary>
			kGDB_Country_ZWE,
		}
		/// <summary>
		/// Base is 0, so (content &amp; Base) is always 0. A database with no other bit set must be
		/// recognised by equality with 0, not by a bit test. Grade has the same value 0x8 as
		/// kGDB_DB_SubContent_Grade.
		/// </summary>
		public enum kGDB_DB_Content : int
		{
			kGDB_DB_Content_Base = 0x00000000,
			kGDB_DB_Content_Plus = 0x00000001,
			kGDB_DB_Content_Grade = 0x00000008,
			kGDB_DB_Content_BOS = 0x00000100,
			kGDB_DB_Content_Forest = 0x00010000,
			kGDB_DB_Content_NLF = 0x01000000,
		}
		/// <summary>
		/// Single-bit values that can be combined with |. Unknown (0) means no bit is set and
		/// cannot be found with a bit test.
		/// </summary>
		public enum kGDB_DB_SubContent : int
		{
			kGDB_DB_SubContent_Unknown = 0x00000000,
			kGDB_DB_SubContent_Backlink = 0x00000001,
			kGDB_DB_SubContent_RouterDB = 0x00000002,
			kGDB_DB_SubContent_Transport = 0x00000004,
			kGDB_DB_SubContent_Grade = 0x00000008,
		}
		public enum kGDB_DETAIL_LEVEL : int
		{
			kGDB_DY_Thin = 0,
			kGDB_DY_Medium,
			kGDB_DY_Full,
		}
		/// <summary>
		/// Two shorts followed by four bytes give 8 bytes with no padding. kGDB_Info holds eight of
		/// these in a row, 64 bytes in all.
		/// </summary>
		public struct kGDB_DST_Method
		{
			public short t_type;
			public short reserved;
			public byte t_daytype;
			public byte t_month;
			public byte t_quarterhour;
			public byte t_minutes;
		}
		/// <summary>
		/// Its size is 16 bytes in a 32-bit process and 24 in a 64-bit one: the two uints fill the
		/// space between the pointers, so no padding is needed.
		/// </summary>
		public struct kGDB_DeliveryHouse
		{
			public IntPtr delh_hnr_name;
			public uint delh_flags;
			public uint delh_count;
			public IntPtr delh_points;
		}
		public struct kGDB_DeliveryPoint
		{
			public IntPtr delp_entry_name;
			public int delp_x;
			public int delp_y;
		}
		public struct kGDB_DeliveryStreet
		{
			public uint dels_street;
			public uint dels_count;
			public IntPtr dels_hnr;
		}
		/// <summary>
		/// With sequential layout Marshal.SizeOf is 80 in a 32-bit process and 96 in a 64-bit one.
		/// The three IntPtr fields change size, and the 64-bit total is rounded up to 8-byte
		/// alignment from 92.
		/// </summary>
		public struct kGDB_Edge
		{
			public kGDB_NodeReference edge_target;
			public uint edge_name;
			public uint edge_house_number;
			public uint edge_route_number;
			public uint edge_length;
			public IntPtr edge_shape_points;
			public IntPtr edge_additional;
			public IntPtr edge_transport;
			public ushort edge_shape_count;
			public byte edge_road_class;
			public byte edge_net2_class;
			public byte edge_vclass_pos;
			public byte edge_vclass_neg;
			public byte edge_speed_pos;
			public byte edge_speed_neg;
			public byte edge_roadcondition;
			public byte edge_form_of_way;
			public byte edge_map_design;
			/// <summary>
			/// One padding byte precedes this field. The ushort and the nine byte fields end at
			/// offset 47 (32-bit) or 59 (64-bit), and the uint aligns to 48 or 60.
			/// </summary>
			public uint edge_flags;
			public uint edge_house_number2;
			public uint edge_name2;
			public uint edge_complex_id;
			public uint edge_z_delta_up;
			public uint edge_z_delta_down;
			public uint edge_z_grade_up;
			public uint edge_z_grade_down;
		}
		/// <summary>
		/// Shares the kGDB_EF_ prefix with kGDB_EdgeFlags, and both enums use value 0x1 for
		/// different names, so always qualify members with their enum type. Bits 0x10 and 0x80 have
		/// no name here.
		/// </summary>
		[Flags]
		public enum kGDB_EdgeAddFlags : int
		{
			kGDB_EF_None = 0x00000000,
			kGDB_EF_RIOW_Start_Pos = 0x00000001,
			kGDB_EF_RIOW_Start_Neg = 0x00000002,
			kGDB_EF_RIOW_Continue_Pos = 0x00000004,
			kGDB_EF_RIOW_Continue_Neg = 0x00000008,
			kGDB_EF_Bifu_Pos = 0x00000020,
			kGDB_EF_Bifu_Neg = 0x00000040,
			kGDB_EF_Blocked_Start = 0x00000100,
			kGDB_EF_Blocked_End = 0x00000200,
			kGDB_EF_Ferry = 0x00000400,
			kGDB_EF_CarTrain = 0x00000800,
			kGDB_EF_Entrance_Ramp = 0x00001000,
			kGDB_EF_Exit_Ramp = 0x00002000,
			/// <summary>
			/// Equals 0x0F, the four bits above it. (flags &amp; RIOW_All) != 0 detects any of
			/// them, while == RIOW_All requires all four.
			/// </summary>
			kGDB_EF_RIOW_All = kGDB_EF_RIOW_Start_Pos |
							kGDB_EF_RIOW_Start_Neg |
							kGDB_EF_RIOW_Continue_Pos |
							kGDB_EF_RIOW_Continue_Neg,
			/// <summary>
			/// 0xFFFF sets all 16 bits, which is exactly the range of the ushort edge_add_flags in
			/// kGDB_Edge_Additional.
			/// </summary>
			kGDB_EF_All = 0xFFFF
		}
		/// <summary>
		/// Has no explicit underlying type, so it is int. Its highest bit, 0x01000000, needs a
		/// 32-bit field, and [Flags] makes ToString print combined names.
		/// </summary>
		[Flags]
		public enum kGDB_EdgeFlags
		{
			kGDB_EF_InnerCity              = 0x00000001,
			kGDB_EF_Walkway                = 0x00000002,
			kGDB_EF_Not_Routable           = 0x00000004,
			kGDB_EF_Speed_Verified         = 0x00000010,
			kGDB_EF_Residential            = 0x00000020,
			kGDB_EF_Clash_Edge             = 0x00000040,
			kGDB_EF_Complex_Intersection   = 0x00000080,
			kGDB_EF_Last_Edge              = 0x00002000,
			kGDB_EF_Border_Crossing        = 0x00004000,
			kGDB_EF_Counter_Edge           = 0x00008000,
			kGDB_EF_Residential2           = 0x00010000,
			kGDB_EF_Toll                   = 0x00040000,
			kGDB_EF_Vignette               = 0x00080000,
			kGDB_EF_Truck_NoTurning        = 0x00100000,
			kGDB_EF_Truck_Unblocked        = 0x00200000,
			kGDB_EF_ForestTruck_Prefer     = 0x00400000,
			kGDB_EF_Toll_Collect           = 0x00800000,
			kGDB_EF_Under_Construction     = 0x01000000,
		}
		/// <summary>
		/// The values 1 and 2 can be combined, but without [Flags] ToString prints a combination
		/// such as 3 as a number.
		/// </summary>
		public enum kGDB_EdgeTransport_Flags : int
		{
			kGDB_TRF_None = 0x00,
			kGDB_TRF_PositiveOtherThanNegative = 0x01,
			kGDB_TRF_NoRestriction = 0x02,
		}
		/// <summary>
		/// Offsets depend on bitness: Marshal.SizeOf is 48 in a 32-bit process and 72 in a 64-bit
		/// one. The two 4-byte bifurcation values fit between the pointers without padding in both
		/// cases.
		/// </summary>
		public struct kGDB_Edge_Additional
		{
			public IntPtr edge_add_tunnel;
			public kGDB_Bifurkation edge_add_bifu_pos;
			public kGDB_Bifurkation edge_add_bifu_neg;
			public IntPtr edge_add_sign;
			public IntPtr edge_add_laneinfo;
			public IntPtr edge_add_timerestriction;
			public IntPtr edge_add_prohibitedmaneuver;
			public IntPtr edge_add_preferred;
			public uint edge_add_specialname;
			public uint edge_add_exit_name;
			public ushort edge_add_flags;
			public byte edge_add_multilane;
			public byte edge_add_sliptype;
			public byte edge_add_tunneltype;
			public byte edge_add_tunnel_count;
			public byte edge_add_brunnel;
		}
		/// <summary>
		/// One padding byte sits after the three bytes, so tra_hazardous_material starts at offset
		/// 4. The six uints that follow bring Marshal.SizeOf to 32.
		/// </summary>
		public struct kGDB_Edge_Transport
		{
			public byte tra_flags;
			public byte tra_reserved1;
			public byte tra_dummy;
			public ushort tra_hazardous_material;
			public ushort tra_hazardous_tunnel;
			public uint tra_weight;
			public uint tra_weight_per_axle;
			public uint tra_height;
			public uint tra_length;
			public uint tra_width;
			public uint tra_reserved;			
		}
		public enum kGDB_FormOfWay : int
		{
			kGDB_FOW_Undefined = 0,
			kGDB_FOW_Roundabout,
			kGDB_FOW_ParkingPlace,
			kGDB_FOW_ParkingBuilding,
			kGDB_FOW_TrafficSquare,
			kGDB_FOW_ServiceRoad,
			kGDB_FOW_CarParkInOut,
			kGDB_FOW_PedestrianZone,
			kGDB_FOW_Special,
			kGDB_FOW_Authorities,
		}
		/// <summary>
		/// Count evaluates to 7, the number of members before it, so it is a loop or array bound
		/// rather than one of the formats.
		/// </summary>
		public enum kGDB_GEOFORMATS : int
		{
			kGDB_GEOFORMAT_INTERNAL = 0,
			kGDB_GEOFORMAT_WGS84,
			kGDB_GEOFORMAT_GK_2,
			kGDB_GEOFORMAT_GK_3,
			kGDB_GEOFORMAT_GK_4,
			kGDB_GEOFORMAT_GK_AUTO,
			kGDB_GEOFORMAT_UTM,
			kGDB_GEOFORMAT_Count
		}
		/// <summary>
		/// Starts with the 4-byte kGDB_GfxType embedded by value. gfx_country is a byte, which
		/// holds every kGDB_Countries value (the highest is 250).
		/// </summary>
		public struct kGDB_Gfx
		{
			public kGDB_GfxType gfx_type;
			public uint gfx_name;
			public IntPtr gfx_points;
			public ushort gfx_param;
			public ushort gfx_count;
			public byte gfx_country;
			public byte gfx_text_source;
			public byte gfx_flags;
		}
		/// <summary>
		/// An IntPtr followed by the 12-byte edge reference gives 16 bytes in a 32-bit process and
		/// 24 in a 64-bit one.
		/// </summary>
		public struct kGDB_GfxEdge
		{
			public IntPtr gfx_edge;
			public kGDB_EdgeReference gfx_eref;
		}
		/// <summary>
		/// Twelve bytes of plain fields, so passing it by ref to kGDB_Get_Gfx hands over the
		/// address of the caller's own struct.
		/// </summary>
		public struct kGDB_GfxReference
		{
			public kGDB_GfxType gfx_typ;
			public uint gfx_tile;
			public uint gfx_object;
		}
		/// <summary>
		/// Two bytes and a short give exactly 4 bytes with no padding, so it embeds compactly at
		/// the start of kGDB_Gfx and kGDB_GfxReference.
		/// </summary>
		public struct kGDB_GfxType
		{
			public byte gfx_level;
			public byte gfx_maintype;
			public short gfx_subtype;
		}
		public enum kGDB_HazardousMaterial_Types : int
		{
			kGDB_Hazardous_None         = 0,
			kGDB_Hazardous_Dangerous    = 1,
			kGDB_Hazardous_Groundwater  = 2,
			kGDB_Hazardous_Explosive    = 4,
		}
		/// <summary>
		/// Eleven single-bit values from 1 to 1024, so every combination fits a 16-bit field.
		/// Without [Flags], a combined value prints as a number.
		/// </summary>
		public enum kGDB_HazardousTunnel_Types : int
		{
			kGDB_Hazardous_9MNone = 0,
			kGDB_Hazardous_9M24 = 1,
			kGDB_Hazardous_9M25 = 2,
			kGDB_Hazardous_9M26 = 4,
			kGDB_Hazardous_9M27 = 8,
			kGDB_Hazardous_9M28 = 16,
			kGDB_Hazardous_9M29 = 32,
			kGDB_Hazardous_9M30 = 64,
			kGDB_Hazardous_9M31 = 128,
			kGDB_Hazardous_9M32 = 256,
			kGDB_Hazardous_9M33 = 512,
			kGDB_Hazardous_9M34 = 1024,
		}
		/// <summary>
		/// Fields are laid out in declaration order. Numbered runs (SpeedLimits0-3,
		/// nonascii_chars0-5, dst_method0-7) sit back to back in the same memory an array of that
		/// length would take, so inserting or retyping any field moves every offset after it.
		/// </summary>
		public struct kGDB_Info
		{
			public int info_id;
			public int info_version;
			public int info_date_time;
			public int info_provider;
			public int info_lcl_version;
			public kGDB_Rect info_range;
			public kGDB_TileInfo info_tile0;
			public kGDB_TileInfo info_tile1;
			public kGDB_TileInfo info_tile2;
			public IntPtr info_path;
			public IntPtr info_name;
			public IntPtr info_shortcut;
			public IntPtr info_language;
			public IntPtr info_description;
			public int info_time_zone;
			/// <summary>
			/// Marshals the bool as a single byte. Without this attribute a bool in a struct is
			/// marshaled as 4 bytes and the fields after it would move.
			/// </summary>
			[MarshalAs(UnmanagedType.I1)]
			public bool info_left_hand_traffic;
			/// <summary>
			/// A short is already two bytes, so this attribute states its size explicitly without
			/// changing the layout.
			/// </summary>
			[MarshalAs(UnmanagedType.I2)]
			public short info_time_zone_count;
			public IntPtr info_Currency;
			/// <summary>
			/// Four fields, matching the four indices 0-3 of kGDB_SpeedLimit_InfoIdx, whose COUNT_
			/// member is 4.
			/// </summary>
			public short info_SpeedLimits0;
			public short info_SpeedLimits1;
			public short info_SpeedLimits2;
			public short info_SpeedLimits3;
			public short info_SpeedLimitsTruck0;
			public short info_SpeedLimitsTruck1;
			public short info_SpeedLimitsTruck2;
			public short info_SpeedLimitsTruck3;
			public short info_HighwayToll;
			public short info_Vignette;
			public short info_TruckToll;
			public int info_DaylightRunningLight;
			public int info_Unit_distance;
			public int info_Unit_volume;
			public int info_projection;
			public int info_proj_p1;
			public int info_proj_p2;
			public int info_proj_p3;
			public int info_proj_p4;
			public int info_daylight_saving_count;
			public int info_RouteNumberInfoCount;
			public IntPtr info_RouteNumberInfo;
			public uint info_clustering;
			public IntPtr info_gix_version;
			public IntPtr info_creator_version;
			public IntPtr info_dll_version;
			public int info_reserved1;
			public int info_mini_importance_bound;
			public int info_edge_clash_threshold;
			public int info_reserved2;
			public int info_db_subcontent;
			public int info_db_content;
			public uint info_nonascii_mask;
			/// <summary>
			/// Six four-int rectangles take 96 bytes before the final uint of this run.
			/// </summary>
			public kGDB_Rect info_nonascii_chars0;
			public kGDB_Rect info_nonascii_chars1;
			public kGDB_Rect info_nonascii_chars2;
			public kGDB_Rect info_nonascii_chars3;
			public kGDB_Rect info_nonascii_chars4;
			public kGDB_Rect info_nonascii_chars5;
			public uint info_nonascii_chars6;
			public int info_id_parent;
			public kGDB_DST_Method info_dst_method0;
			public kGDB_DST_Method info_dst_method1;
			public kGDB_DST_Method info_dst_method2;
			public kGDB_DST_Method info_dst_method3;
			public kGDB_DST_Method info_dst_method4;
			public kGDB_DST_Method info_dst_method5;
			public kGDB_DST_Method info_dst_method6;
			public kGDB_DST_Method info_dst_method7;
			public int info_display_roads0;
			public int info_display_roads1;
			public int info_display_cities0;
			public int info_display_cities1;
			public int info_reserved6;
		}
		/// <summary>
		/// Six bytes of small fields are padded to 8 before the pointer, giving 12 bytes in a
		/// 32-bit process and 16 in a 64-bit one.
		/// </summary>
		public struct kGDB_LaneInfo
		{
			public byte lane_divider;
			public byte lane_vehicle_type;
			public ushort lane_directions;
			public byte lane_exit_entrance;
			public byte lane_connection_count;
			public IntPtr lane_connections;
		}
		/// <summary>
		/// Three 4-byte fields, 12 bytes in all, embedded by value in kGDB_tmcLocation.
		/// </summary>
		public struct kGDB_LocationType
		{
			public Location_MainType lt_main;
			public int lt_type;
			public int lt_subtype;
		}

		/// <summary>
		/// Point is two ints (8 bytes). The byte at offset 8 is followed by 3 padding bytes, so
		/// hRNode sits at 12 and the struct is 16 bytes. hRNode has the same int type as the hRNode
		/// parameter of kGDB_Get_RouterNode.
		/// </summary>
		public struct kGDB_Node
		{
			public System.Drawing.Point node_position;
			public byte node_flags;
			public int hRNode;
		}

		/// <summary>
		/// Tile at offset 0, node at 4 and country at 6 give 8 bytes with no padding. These fields
		/// are blittable, so passing the struct by ref gives native code the address of the
		/// caller's copy.
		/// </summary>
		public struct kGDB_NodeReference
		{
			public int nref_tile;
			public short nref_node;
			public short nref_country;
		}
		public struct kGDB_OSI_FindResults
		{
			public uint exact_matches;
			public uint similar_matches;
			public uint regional_matches;
			public uint nextKeys;
			public uint nextNumbers;
		}
		/// <summary>
		/// The pointer after the byte count forces 3 padding bytes in a 32-bit process and 7 in a
		/// 64-bit one.
		/// </summary>
		public struct kGDB_OneWay_ProhibitedManeuver
		{
			public byte m_count;
			public IntPtr m_pm;
		}
		public struct kGDB_OneWay_TimeRestriction
		{
			public byte tr_count;
			public byte tr_vehicle_class;
			public IntPtr tr_ptr;
			public IntPtr tr_ptransport;
		}

		public struct kGDB_ProhibitedManeuver
		{
			public byte pm_vehicle_class;
			public byte pm_edges_count;
			public byte pm_flags;
			public IntPtr pm_edges;
			public IntPtr pm_ptransport;
		}
		/// <summary>
		/// kGDB_Get_Projection and kGDB_Set_Projection take no database or session handle, so their
		/// signatures give no way to scope the projection to one database or session.
		/// </summary>
		public enum kGDB_Projection : int
		{
			kGDB_PJ_LAMBERT = 0,
			kGDB_PJ_MERCATOR = 1
		}
		public struct kGDB_RN_Info
		{
			public IntPtr Prefix;
			public COLORREF Color;
			public COLORREF BGColor;
			public int Border;
			public uint PointCount;
			public IntPtr Points;
		}
		/// <summary>
		/// Four ints in the same order and size as System.Drawing.Rectangle (X, Y, Width, Height),
		/// which is why kGDB_GetOuterRect can take a Rectangle by ref. The far edges are derived
		/// values, for example left 100 with width 50 gives 150.
		/// </summary>
		public struct kGDB_Rect
		{
			public int left;
			public int top;
			public int width;
			public int height;
		}
		/// <summary>
		/// The 8-byte Point, an int, a short and two bytes give exactly 16 bytes with no padding.
		/// m_country is a byte, unlike the short nref_country.
		/// </summary>
		public struct kGDB_RouterNode
		{
			public System.Drawing.Point m_point;
			public int m_multiTile;
			public short m_multiNode;
			public byte m_country;
			public byte m_edgeCount;
		}
		public struct kGDB_Size
		{
			public int width;
			public int height;
		}
		public enum kGDB_Sliptype : int
		{
			kGDB_ST_NO_SLIPROAD =0,
			kGDB_ST_PARALLEL_ROAD,
			kGDB_ST_GRADE_SEPARATED,
			kGDB_ST_AT_GRADE,
			kGDB_ST_MAJOR_MINOR
		}
		public enum kGDB_SpeedLimit_InfoIdx : int
		{
			kGDB_SLIDX_Highway = 0,
			kGDB_SLIDX_CarriageWay = 1,
			kGDB_SLIDX_CountryRoad = 2,
			kGDB_SLIDX_BuiltUp = 3,
			kGDB_SLIDX_COUNT_
		}
		/// <summary>
		/// street_edge is a 12-byte edge reference embedded by value, so street_name2 comes after
		/// its padding.
		/// </summary>
		public struct kGDB_Street
		{
			public uint street_index;
			public uint street_city;
			public IntPtr street_name;
			public uint street_suburb;
			public uint street_zip;
			public kGDB_EdgeReference street_edge;
			public uint street_name2;
		}
		public struct kGDB_SubUrb
		{
			public uint suburb_index;
			public IntPtr suburb_name;
			public uint suburb_city;
			public int suburb_x;
			public int suburb_y;
			public uint suburb_name2;
		}
		public enum kGDB_TextSource : int
		{
			kGDB_TS_HOUSE_NUM = 0,
			kGDB_TS_ROUTE_NUM,
			kGDB_TS_O7_NAME,
			kGDB_TS_O1_NAME,
			kGDB_TS_GFX_NAME,
			kGDB_TS_TOKEN,
			kGDB_TS_SIGNPOST,
			kGDB_TS_SUBURB,
			kGDB_TS_STREET,
			kGDB_TS_TMC_NAMES
		}
		/// <summary>
		/// The 8-byte size, two uints and one byte make 17 bytes of data, padded to 20. kGDB_Info
		/// embeds three of these in a row.
		/// </summary>
		public struct kGDB_TileInfo
		{
			public kGDB_Size ti_size;
			public uint ti_x_count;
			public uint ti_y_count;
			public byte ti_hierarchy_count;
		}
		/// <summary>
		/// The ushort is followed by 2 padding bytes before the ints, giving 12 bytes. All
		/// single-bit kGDB_TimestampType values, the highest being 0x8000, fit that ushort.
		/// </summary>
		public struct kGDB_TimeRestriction
		{
			public ushort tr_timestamp_type;
			public int tr_time_begin;
			public int tr_time_end;
		}
		/// <summary>
		/// The members up to AND_FOLLOWING are single bits. The members below them are built from
		/// those bits, so a value can be taken apart with &amp; against the single-bit members.
		/// </summary>
		public enum kGDB_TimestampType : int
		{
			kGDB_TT_UNDEFINED = 0x0000,
			kGDB_TT_SUNDAY = 0x0001,
			kGDB_TT_MONDAY = 0x0002,
			kGDB_TT_TUESDAY = 0x0004,
			kGDB_TT_WEDNESDAY = 0x0008,
			kGDB_TT_THURSDAY = 0x0010,
			kGDB_TT_FRIDAY = 0x0020,
			kGDB_TT_SATURDAY = 0x0040,
			kGDB_TT_HOLIDAY = 0x0080,
			kGDB_TT_DAILY = 0x0100,
			kGDB_TT_MONTHLY = 0x0200,
			kGDB_TT_YEARLY = 0x0400,
			kGDB_TT_EVEN = 0x0800,
			kGDB_TT_ODD = 0x1000,
			kGDB_TT_FIXED_DATE = 0x2000,
			kGDB_TT_ALWAYS = 0x4000,
			kGDB_TT_AND_FOLLOWING = 0x8000,

			/// <summary>
			/// 0x19FF = ODD 0x1000 | EVEN 0x0800 | DAILY 0x0100 | 0x00FF, where 0x00FF is the seven
			/// weekday bits plus HOLIDAY 0x0080.
			/// </summary>
			kGDB_TT_HHMM_TYPE = 0x19FF,
			/// <summary>
			/// 0x017F = DAILY 0x0100 | the seven weekday bits 0x007F. HOLIDAY is left out.
			/// </summary>
			kGDB_TT_DAILY_MASK = 0x017F,

			/// <summary>
			/// 0x3480 = FIXED_DATE 0x2000 | ODD 0x1000 | YEARLY 0x0400 | HOLIDAY 0x0080. Adding a
			/// weekday bit that the mask lacks is the same as | with it, so FRIDAY gives 0x34A0.
			/// </summary>
			kGDB_TT_EASTER_FRIDAY = 0x3480 + 0x0020,
			kGDB_TT_EASTER_SUNDAY = 0x3480 + 0x0001,
			kGDB_TT_EASTER_MONDAY = 0x3480 + 0x0002,
			kGDB_TT_EASTER_MASK = 0x3480,
			/// <summary>
			/// 0x2C80 = FIXED_DATE | EVEN 0x0800 | YEARLY | HOLIDAY, which differs from the Easter
			/// mask only in EVEN instead of ODD. So (v &amp; 0x3480) == 0x3480 rejects 0x2C81,
			/// because that gives 0x2480. Ascension uses THURSDAY: 0x2C90.
			/// </summary>
			kGDB_TT_PENTECOST_Ascension = 0x2C80 + 0x0010,
			kGDB_TT_PENTECOST_SUNDAY = 0x2C80 + 0x0001,
			kGDB_TT_PENTECOST_MONDAY = 0x2C80 + 0x0002,
			kGDB_TT_PENTECOST_MASK = 0x2C80,
		}
		public struct kGDB_TwoWay_TimeRestriction
		{
			public byte m_pos_count;
			public byte m_neg_count;
			public IntPtr m_pos;
			public IntPtr m_neg;
		}
		public struct kGDB_Urban
		{
			public uint urban_city;
			public uint urban_suburb;
			public IntPtr urban_name;
			public uint urban_name2;
			public IntPtr urban_zipx;
			public uint urban_o1_name;
			public uint urban_o7_name;
			public uint urban_streets;
			public uint urban_streets_count;
			public int urban_x;
			public int urban_y;
			public int urban_timezone;
			public uint urban_dst_method;
			public uint urban_reserved;
			public uint urban_flags;
			public uint urban_country;
		}
		/// <summary>
		/// Single-bit values that can be combined, but without [Flags] a combined 3 prints as a
		/// number.
		/// </summary>
		public enum kGDB_UrbanFlags : int
		{
			kGDB_Urban_is_city     = 1,
			kGDB_Urban_suburb_hide = 2
		}
		public struct kGDB_Zip
		{
			public IntPtr zip_name;
			public uint zip_city;
			public uint zip_index;
		}
		/// <summary>
		/// Every field is 4 bytes: 12 for the first three ids, 12 for the embedded location type
		/// and 40 for the ten trailing ints, 64 bytes in all.
		/// </summary>
		public struct kGDB_tmcLocation
		{
			public int tmc_id;
			public int tmc_previous_id;
			public int tmc_next_id;
			public kGDB_LocationType tmc_type;
			public int tmc_name;
			public int tmc_first_name;
			public int tmc_second_name;
			public int tmc_route_number;
			public int tmc_l3;
			public int tmc_path;
			public int tmc_pos_pos;
			public int tmc_count_pos;
			public int tmc_pos_neg;
			public int tmc_count_neg;
		}
		/// <summary>
		/// The bool has no MarshalAs, so it is marshaled as 4 bytes here, unlike the one-byte bool
		/// in kGDB_Info. Both counts therefore start on 4-byte boundaries, giving 20 bytes in a
		/// 32-bit process and 32 in a 64-bit one.
		/// </summary>
		public struct kGDB_tmcPath
		{
			public bool tmc_circular;
			public int tmcp_edge_count_pos;
			public IntPtr tmcp_edges_pos;
			public int tmcp_edge_count_neg;
			public IntPtr tmcp_edges_neg;
		}

		/// <summary>
		/// The returned IntPtr is the database handle that kGDB_OpenCountryEx, the coordinate
		/// conversions, kGDB_OpenSession and kGDB_EndGeoDB take as db.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_StartGeoDB(IntPtr n); // (kHANDLE n)
		
		/// <summary>
		/// A bool return without MarshalAs is read as a 4-byte Win32 BOOL, so any nonzero value
		/// becomes true.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern bool kGDB_EndGeoDB(IntPtr db); // (kHANDLE db)
		
		/// <summary>
		/// CharSet.Unicode passes the string as a null-terminated UTF-16 pointer, the same as the
		/// LPWStr marshaling named in the trailing comment.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_OpenCountryEx(IntPtr db, string strFilename); // (kHANDLE db, [MarshalAs(UnmanagedType.LPWStr)] kCSTR strFilename)
		
		/// <summary>
		/// Looks a country up by id, whereas kGDB_GetCountryIdx takes an index. Both return an
		/// opaque IntPtr.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_GetCountry(IntPtr db, int id); // (kHANDLE db, tInt32 id)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_Country_Count(IntPtr db); // (kHANDLE db)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_GetCountryIdx(IntPtr db, int idx); // (kHANDLE db, tInt32 idx)
		
		/// <summary>
		/// Takes a country handle rather than the database handle.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_Info(IntPtr cntry); // (kHANDLE cntry)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_ReleaseCountryId(IntPtr db, int idx); // (kHANDLE db, tInt32 idx)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_OpenCountryHeader(IntPtr db, string strFilename); // (kHANDLE db, kCSTR strFilename)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_ReleaseCountryHeader(IntPtr db); // (kHANDLE db)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern kGDB_Projection kGDB_Get_Projection(); // ()
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_Set_Projection(kGDB_Projection projection); // (kGDB_Projection projection)
		
		/// <summary>
		/// Point is blittable, so by-ref passes the address of the caller's memory. Pass ref
		/// array[start] to let the function walk count consecutive Points from there, and keep
		/// count within the elements remaining after start. Any results land in the same array.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_WGS_Intern(IntPtr db, ref System.Drawing.Point points, uint count); // (kHANDLE db, Point * points, tUInt32 count)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_Intern_WGS(IntPtr db, ref System.Drawing.Point points, uint count); // (kHANDLE db, Point * points, tUInt32 count)

		/// <summary>
		/// The destination format comes before the source format. The single point is passed by
		/// reference, so a converted value can be written back into the caller's variable.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern bool kGDB_CoordTransform(IntPtr db, ref System.Drawing.Point point, int reserved, kGDB_GEOFORMATS formatDst, kGDB_GEOFORMATS formatSrc);
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_GetDistance(ref System.Drawing.Point pt1, ref System.Drawing.Point pt2);
		
		/// <summary>
		/// The Point array is passed as a pointer to its first element, so count must not exceed
		/// points.Length.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_GetDistances(System.Drawing.Point[] points, int count); // (Point * points, tInt32 count)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_GetDistanceApprox(ref System.Drawing.Point pt1, ref System.Drawing.Point pt2);
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_GetDistancesApprox(System.Drawing.Point[] points, int count); // (Point * points, tInt32 count)
		
		/// <summary>
		/// The two bools are marshaled as 4-byte values. The returned session handle is the first
		/// argument of most functions below.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_OpenSession(IntPtr db, IntPtr reporter, uint tile_cache,
			bool use_obj_cache, bool use_gfx_cache); // (kHANDLE db, kHANDLE reporter, tUInt32 tile_cache, tBool use_obj_cache, tBool use_gfx_cache)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_CloseSession(IntPtr session); // (kHANDLE session)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_FlushCaches(IntPtr session); // (kHANDLE session)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_RouterNode(IntPtr session, int country, int hRNode); // (kHANDLE session, tUInt32 country, tInt32 hRNode)
		
		/// <summary>
		/// The 8-byte node reference is passed by address. The result is a raw pointer that has to
		/// be read with Marshal.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_Node(IntPtr session, int passIsOne, ref kGDB_NodeReference nodeReference); // (kHANDLE session, tUInt32 passIsOne, kGDB_NodeReference *nodeReference)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_Edge(IntPtr session, int passIsOne, ref kGDB_EdgeReference edgeRef, bool bShapePoints); // (kHANDLE session, tUInt32 passIsOne, kGDB_EdgeReference *edgeRef, tBool bShapePoints)
		
		/// <summary>
		/// pResults is an unmanaged buffer the caller allocates and frees. At the 12-byte size of
		/// kGDB_EdgeReference, maxResults 16 needs 16 * 12 = 192 bytes, for example from
		/// Marshal.AllocHGlobal. pCountForward is passed by reference, so a value can be written
		/// back into it.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_Get_All_EdgeRefs(IntPtr session, int pass, ref kGDB_EdgeReference edge, IntPtr pResults, int maxResults, bool backward, bool forward, ref int pCountForward); // (kHANDLE session, tUInt32 pass, kGDB_EdgeReference *edge, void *pResults, int maxResults, bool backward, bool forward, tInt32* pCountForward)
		
		/// <summary>
		/// The ref bool is marshaled as a 4-byte value in both directions.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_Backlink_Edge(IntPtr session, int pass, ref kGDB_NodeReference kGDB_NodeRef, int nEdgeIdx, ref bool bLastEdge); // (kHANDLE session, tUInt32 pass, kGDB_NodeReference *kGDB_NodeRef, tInt32 nEdgeIdx, tBool * bLastEdge)
		
		/// <summary>
		/// EntryPoint binds the native export to a private method, so the public wrapper below can
		/// keep the export's name while returning a string.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode, EntryPoint = "kGDB_Get_Country")]
		private static extern IntPtr kGDB_Get_Country_Ptr(IntPtr session, int country); // (kHANDLE session, tUInt32 country)

		public static string kGDB_Get_Country(IntPtr session, int country) // (kHANDLE session, tUInt32 country)
		{
			// PtrToStringUni copies UTF-16 characters up to the first null into a new managed
			// string and returns null for a zero pointer.
			return Marshal.PtrToStringUni(kGDB_Get_Country_Ptr(session, country));
		}
		
		/// <summary>
		/// The uint array is passed as a pointer to its first element, so count must not exceed
		/// countries.Length.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_Set_FindFriendCountries(IntPtr session, uint[] countries, uint count); // (kHANDLE session, tUInt32 * countries, tUInt32 count)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Find_Urban(IntPtr session, int country, string name, uint cursor, uint importantFirst); // (kHANDLE session, tUInt32 country, kCSTR name, tUInt32 cursor, tUInt32 importantFirst)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_Urban(IntPtr session, int country, uint idx); // (kHANDLE session, tUInt32 country, tUInt32 idx)
		
		/// <summary>
		/// Its only argument is the session, so any search it continues must be one whose state
		/// that session holds from an earlier Find call.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Next_Urban(IntPtr session); // (kHANDLE session)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Find_City(IntPtr session, int country, string name, uint cursor, uint reserved); // (kHANDLE session, tUInt32 country, kCSTR name, tUInt32 cursor, tUInt32 reserved)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_City(IntPtr session, int country, uint idx); // (kHANDLE session, tUInt32 country, tUInt32 idx)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Next_City(IntPtr session); // (kHANDLE session)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Find_SubUrb(IntPtr session, int country, string name, uint cursor, uint reserved); // (kHANDLE session, tUInt32 country, kCSTR name, tUInt32 cursor, tUInt32 reserved)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_SubUrb(IntPtr session, int country, uint idx); // (kHANDLE session, tUInt32 country, tUInt32 idx)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Next_SubUrb(IntPtr session); // (kHANDLE session)

		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Find_Zip(IntPtr session, int country, string name, uint cursor, uint reserved); // (kHANDLE session, tUInt32 country, kCSTR name, tUInt32 cursor, tUInt32 reserved)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Next_Zip(IntPtr session); // (kHANDLE session)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_GetZip(IntPtr session, int country, uint idx); // (kHANDLE session, tUInt32 country, tUInt32 idx)
		
		/// <summary>
		/// Narrows by city, suburb and zip as uint values of the same type as the index fields of
		/// kGDB_City, kGDB_SubUrb and kGDB_Zip.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Find_Street(IntPtr session, int country, uint city, uint suburb, uint zip, string name, uint cursor, uint reserved); // (kHANDLE session, tUInt32 country, tUInt32 city, tUInt32 suburb, tUInt32 zip, kCSTR name, tUInt32 cursor, tUInt32 reserved)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_Street(IntPtr session, int country, uint idx); // (kHANDLE session, tUInt32 country, tUInt32 idx)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Next_Street(IntPtr session); // (kHANDLE session)
		
		/// <summary>
		/// hasDeliveryPoints is a 4-byte BOOL passed by address.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Find_DeliveryPoints(IntPtr session, int country, uint street, ref bool hasDeliveryPoints); // (kHANDLE session, tUInt32 country, tUInt32 street, tBool * hasDeliveryPoints)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Next_DeliveryPoints(IntPtr session, int country, bool fromStart); // (kHANDLE session, tUInt32 country, tBool fromStart)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_Get_Gfx(IntPtr session, int country, ref kGDB_GfxReference gfx); // (kHANDLE session, tUInt32 country, kGDB_GfxReference *gfx)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_Find_Free(IntPtr session, int reserved); // (kHANDLE session, tUInt32 reserved)
		
		/// <summary>
		/// Both strings cross as UTF-16 pointers, and the ordering comes from the native library
		/// rather than from .NET string comparison.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_Compare_Strings(string left, string right); // (kCSTR left, kCSTR right)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_String_StartsWith(string left, string right); // (kCSTR left, kCSTR right)
		
		/// <summary>
		/// The int array is pinned during the call, so anything written into it is visible
		/// afterwards. Keep maxResults no larger than pResults.Length.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_String_StartsWithEx(string left, string right, int[] pResults, int maxResults); // (kCSTR left, kCSTR right, tInt32 * pResults, tInt32 maxResults)

		/// <summary>
		/// Under CharSet.Unicode the char return and cBase are 2-byte UTF-16 units. remaining and
		/// bitmask are passed by reference, so values can come back through them. The first
		/// argument is a country pointer, not a session.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern char kGDB_GetNonAsciiChar(IntPtr country, char cBase, int idx,
			ref int remaining, ref uint bitmask); // (void * country, kCHAR cBase, tInt32 idx, tInt32 * remaining, tUInt32 * bitmask)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_GetNationalFlag(IntPtr country, ref int size); // (void * country, tInt32 * size)
		
		/// <summary>
		/// Rectangle has the same four-int layout as kGDB_Rect (left, top, width, height), which is
		/// what makes passing it by ref here line up.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_GetOuterRect(IntPtr db, ref System.Drawing.Rectangle rc,
			bool reserved); // (kHANDLE db, kGDB_Rect * rc, tBool reserved)
		
		/// <summary>
		/// tsrc crosses as its int value, and txt is a uint like the name fields of the structs
		/// above, such as edge_name and city_o1_name.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_GetText(IntPtr session, int country, kGDB_TextSource tsrc,
			uint txt); // (kHANDLE session, tUInt32 country, kGDB_TextSource tsrc, tUInt32 txt)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern int kGDB_GetTimeZone(IntPtr session, ref kGDB_NodeReference node,
			ref int mStart, ref int mEnd); // (kHANDLE session, kGDB_NodeReference *node, tInt32 * mStart, tInt32 * mEnd)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern long kGDB_UtcTime2LocalTime(IntPtr geoSession, long utc, ref kGDB_NodeReference node); // (kHANDLE geoSession, tInt64 utc, kGDB_NodeReference *node)
		
		/// <summary>
		/// Same call as kGDB_UtcTime2LocalTime with an extra 4-byte BOOL passed by address as
		/// isDST.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern long kGDB_UtcTime2LocalTimeEx(IntPtr geoSession, long utc, ref kGDB_NodeReference node, ref bool isDST); // (kHANDLE geoSession, tInt64 utc, kGDB_NodeReference *node, tBool *isDST)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern long kGDB_LocalTime2UtcTime(IntPtr geoSession, long local,
			ref kGDB_NodeReference node); // (kHANDLE geoSession, tUInt64 local, kGDB_NodeReference *node)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern void kGDB_TraceMemory(); // ()
		
		/// <summary>
		/// Takes the session and country like the other lookups and returns a raw pointer to be
		/// read with Marshal.
		/// </summary>
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_GetTMCPath(IntPtr session, int country, int idx); // (kHANDLE session, tUInt32 country, tUInt16 idx)
		
		[DllImport(strDllName, CharSet = CharSet.Unicode)]
		public static extern IntPtr kGDB_FindTMCLocation(IntPtr session, int country, int id); // (kHANDLE session, tUInt32 country, tUInt16 id)
	}
}
