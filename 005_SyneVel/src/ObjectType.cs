/*
 * Names object kinds from 1 to 25, with a gap between 21 and 25.
 */
namespace SyneVel
{
	public enum ObjectType
	{
		aotWout = 1,
		aotNote = 2,
		aotStamp = 3,
		aotHilite = 4,
		/// <summary>
		/// aotHilite and aotHighlight both hold 4, so either name parses to 4 and ToString on 4 may
		/// print either one.
		/// </summary>
		aotHighlight = 4,
		aotLine = 5,
		aotRect = 6,
		aotCircle = 7,
		aotRoundRect = 8,
		aotText = 9,
		aotFreeHand = 10,
		aotMeta = 11,
		aotRubberStamp = 12,
		aotVoice = 13,
		aotComment = 14,
		aotCheckbox = 15,
		aotTextbox = 16,
		aotMultilineTextbox = 17,
		aotTooltip = 18,
		aotSignature = 19,
		aotDatetime = 20,
		aotHyperlink = 21,
		aotShape = 25
	}
}
