/*
 * Names five hyperlink kinds from 1 to 5; default(HyperlinkType), which is 0, matches none of
 * them.
 */
namespace SyneVel
{
	public enum HyperlinkType
	{
		A_HYPERLINK_NONE = 1,
		A_ANNO_MSG = 2,
		A_USER_MSG = 3,
		A_RUN_EXE = 4,
		A_WEB_PAGE = 5
	}
}
