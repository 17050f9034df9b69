/*
 * Indexes seventeen object properties from 0 to 16; the main RGB components sit at 5 to 7 and the
 * note RGB components at 8 to 10.
 */
namespace SyneVel
{
	public enum ObjProperties
	{
		objPosX = 0,
		objPosY = 1,
		objWidth = 2,
		objHeight = 3,
		objColorConstant = 4,
		objRGBRed = 5,
		objRGBGreen = 6,
		objRGBBlue = 7,
		objNoteRGBRed = 8,
		objNoteRGBGreen = 9,
		objNoteRGBBlue = 10,
		objLineWidth = 11,
		objLineType = 12,
		objHAlign = 13,
		objVAlign = 14,
		objBorder = 15,
		objOpaque = 16
	}
}
