/*
 * Names three quality levels from 0 to 2.
 */
namespace SyneVel
{
	public enum Quality
	{
		aquDefault = 0,
		aquDraft = 1,
		aquProof = 2
	}
}
