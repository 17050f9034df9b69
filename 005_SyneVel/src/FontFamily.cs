/*
 * Names six font families at multiples of 16, from 0 up to 80.
 */
namespace SyneVel
{
	public enum FontFamily
	{
		affDecorative = 80,
		affDontCare = 0,
		affModern = 48,
		affRoman = 16,
		affScript = 64,
		affSwiss = 32
	}
}
