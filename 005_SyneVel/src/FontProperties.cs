/*
 * Indexes thirteen font properties from 0 to 12, so one property can be chosen by number, from
 * height through pitch and family.
 */
namespace SyneVel
{
	public enum FontProperties
	{
		fontHeight = 0,
		fontWidth = 1,
		fontEscapement = 2,
		fontOrientation = 3,
		fontWeight = 4,
		fontItalicType = 5,
		fontUnderline = 6,
		fontStrikeout = 7,
		fontCharset = 8,
		fontOutprecision = 9,
		fontClipprecision = 10,
		fontQuality = 11,
		fontPitchandfamily = 12
	}
}
