/*
 * Alignment values where ataLeft and ataTop share 0, so a value of 0 reads as both left and top.
 */
namespace SyneVel
{
	public enum TextAlignment
	{
		ataLeft = 0,
		ataRight = 2,
		ataCenter = 6,
		ataTop = 0,
		ataBottom = 8
	}
}
