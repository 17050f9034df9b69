/*
 * Names five line end styles from 0 to 4, with the plain line first.
 */
namespace SyneVel
{
	public enum LineType
	{
		altSimple = 0,
		altArrow = 1,
		altFilledArrow = 2,
		altDbArrow = 3,
		altDbFilledArrow = 4
	}
}
