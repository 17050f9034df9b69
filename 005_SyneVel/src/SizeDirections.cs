/*
 * Picks a size direction, 0 for horizontal and 1 for vertical.
 */
namespace SyneVel
{
	public enum SizeDirections
	{
		dirHor = 0,
		dirVert = 1
	}
}
