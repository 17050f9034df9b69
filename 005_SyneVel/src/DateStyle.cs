/*
 * Names fourteen date styles numbered 0 to 13; DEFAULT is 0, the same value default(DateStyle)
 * yields.
 */
namespace SyneVel
{
	public enum DateStyle
	{
		DEFAULT = 0,
		MM_DD_YYYY = 1,
		MM_DD_YY = 2,
		YY_MM_DD = 3,
		YYYY_MM_DD = 4,
		YYYY_M_D = 5,
		YYYY_M_D_2 = 6,
		D_M_YYYY = 7,
		D_M_YYYY_2 = 8,
		D_M_YYYY_3 = 9,
		DD_MM_YYYY = 10,
		DD_MM_YYYY_2 = 11,
		DD_MM_YYYY_3 = 12,
		JULIAN = 13
	}
}
