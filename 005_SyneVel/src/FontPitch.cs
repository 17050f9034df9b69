/*
 * Names three font pitches valued 0 to 2, with the default as 0.
 */
namespace SyneVel
{
	public enum FontPitch
	{
		afpDefault = 0,
		afpFixed = 1,
		afpVariable = 2
	}
}
