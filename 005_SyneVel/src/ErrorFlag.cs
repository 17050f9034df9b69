/*
 * Error bits are powers of two so they can be combined, for example aefPos | aefColor gives 5.
 */
namespace SyneVel
{
	public enum ErrorFlag
	{
		aefPos = 1,
		aefDim = 2,
		aefColor = 4,
		aefLWidth = 8,
		aefLType = 16,
		aefStamp = 32,
		aefFont = 64,
		aefStampMode = 128
	}
}
