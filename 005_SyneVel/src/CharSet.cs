/*
 * Names three character sets with the non-contiguous values 0, 2 and 255, so they cannot serve as
 * an array index.
 */
using System.Runtime.InteropServices;

namespace SyneVel
{
	public enum CharSet
	{
		acsAnsi = 0,
		acsOem = 255,
		acsSymbol = 2
	}
}
