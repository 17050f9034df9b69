/*
 * Names six time styles from 0 to 5; SYSTEM_DEFAULT is 0.
 */
namespace SyneVel
{
	public enum TimeStyle
	{
		SYSTEM_DEFAULT = 0,
		HH_MM_12 = 1,
		H_M_12 = 2,
		H_M_24 = 3,
		HH_MM_24 = 4,
		HH_MM_SS_24 = 5
	}
}
