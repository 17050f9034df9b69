/*
 * Indexes the rectangle edges 0 to 3 in left, top, right, bottom order.
 */
namespace SyneVel
{
	public enum RectCorners
	{
		rectLeft = 0,
		rectTop = 1,
		rectRight = 2,
		rectBottom = 3
	}
}
