/*
 * Names three clip precision settings valued 0 to 2, with acpDefault as 0.
 */
namespace SyneVel
{
	public enum ClipPrecision
	{
		acpCharacter = 1,
		acpDefault = 0,
		acpStroke = 2
	}
}
