namespace SyneVel
{
    /// <summary>
    /// Values are distinct powers of two, so items can be combined in one mask. For example,
    /// mniCopy | mniPaste gives 5.
    /// </summary>
    public enum AnnoMenuItem
    {
        mniCopy = 1,
        mniCut = 2,
        mniPaste = 4,
        mniUndo = 8,
        mniApply = 16,
        mniDeselect = 32,
        mniLoad = 64,
        mniAdd = 128,
        mniSave = 256,
    }
}
