/*
 * Names four output precisions valued 0 to 3, declared out of value order.
 */
namespace SyneVel
{
	public enum OutPrecision
	{
		aopCharacter = 2,
		aopDefault = 0,
		aopString = 1,
		aopStroke = 3
	}
}
