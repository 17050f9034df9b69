/*
 * Error codes from 0 to 9, where errNoError is 0 and every other value names a failure.
 */
namespace SyneVel
{
	public enum LastErrorCodes
	{
		errNoError = 0,
		errInvalidPar = 1,
		errNotEnoughMemory = 2,
		errAddMenuItem = 3,
		errInternal = 4,
		errEmptyMenu = 5,
		errDisplayMenu = 6,
		errWrongObject = 7,
		errGetColor = 8,
		errGetHyperlink = 9
	}
}
