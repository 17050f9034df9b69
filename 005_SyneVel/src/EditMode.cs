/*
 * Names five edit modes numbered 0 to 4, with insert as 0.
 */
namespace SyneVel
{
	public enum EditMode
	{
		aemIns = 0,
		aemOvr = 1,
		aemLeft = 2,
		aemRight = 3,
		aemDel = 4
	}
}
