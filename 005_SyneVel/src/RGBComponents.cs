/*
 * Indexes the red, green and blue components as 0, 1 and 2.
 */
namespace SyneVel
{
	public enum RGBComponents
	{
		compRed = 0,
		compGreen = 1,
		compBlue = 2
	}
}
