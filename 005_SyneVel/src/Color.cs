/*
 * Names ten colors numbered 0 to 9 without gaps; acoBlack is 0 and so is the default.
 */
namespace SyneVel
{
	public enum Color
	{
		acoBlack = 0,
		acoGray = 1,
		acoBlue = 2,
		acoRed = 3,
		acoPurple = 4,
		acoGreen = 5,
		acoLBlue = 6,
		acoYellow = 7,
		acoLGray = 8,
		acoWhite = 9
	}
}
