/*
 * Chooses whether the date, the time or both are shown; 0 means both.
 */
namespace SyneVel
{
	public enum DateTimeFormat
	{
		dtfDateAndTime = 0,
		dtfDateOnly = 1,
		dtfTimeOnly = 2
	}

}
