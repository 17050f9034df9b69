/*
 * Names three stamp modes; opaque is 0 and therefore the default.
 */
namespace SyneVel
{
	public enum StampMode
	{
		asmOpaque = 0,
		asmWhiteIsTransparent = 1,
		asmBlackIsTransparent = 2
	}

}
