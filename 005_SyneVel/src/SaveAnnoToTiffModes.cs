/*
 * Two save modes, 1 and 2; the value 0 matches neither.
 */
namespace SyneVel
{
	public enum SaveAnnoToTiffModes
	{
		SAVE_ANNO_CREATE = 1,
		SAVE_ANNO_APPEND = 2
	}
}
