/*
 * Names four textbox kinds from 0 to 3, with normal as 0.
 */
namespace SyneVel
{
	public enum TextboxType
	{
		tbtNormal = 0,
		tbtEmail = 1,
		tbtPhone = 2,
		tbtNumber = 3
	}
}
