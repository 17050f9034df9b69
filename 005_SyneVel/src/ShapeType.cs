/*
 * Names five shapes from 0 to 4, with the right arrow as 0.
 */
namespace SyneVel
{
	public enum ShapeType
	{
		shArrowRight = 0,
		shArrowLeft = 1,
		shArrowUp = 2,
		shArrowDown = 3,
		shStar5 = 4
	}
}
