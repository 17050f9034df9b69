/*
 * Names two mark kinds, 1 and 2; the value 0 has no name.
 */
namespace SyneVel
{
	public enum MarkType
	{
		markX = 1,
		markCheck = 2
	}
}
