/*
 * Picks a coordinate axis, 0 for X and 1 for Y.
 */
namespace SyneVel
{
	public enum PosCoordinates
	{
		coordX = 0,
		coordY = 1
	}
}
