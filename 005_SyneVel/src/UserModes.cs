/*
 * Two user modes, 1 and 2; the value 0 matches neither.
 */
namespace SyneVel
{
	public enum UserModes
	{
		mDesign = 1,
		mRun = 2
	}

}
