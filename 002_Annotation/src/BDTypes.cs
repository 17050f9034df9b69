namespace BDTypes
{
    /// <summary>The kinds of document AnnoDoc opens, as AnnoView.m_ImageType holds them.</summary>
    public enum ImageType
    {
        BADFILE = -1,
        TIFF = 1,
        BMP = 2,
        CALS = 3,
        PDF = 4
    }

    public enum vpdfOpenType
    {
        VPDFOPEN_ENABLE_EDITS = 1
    }

    /// <summary>Render flags of a PDF page; VPDFRENDER_ANNOTATIONS draws the PDF's own annotations.</summary>
    public enum vpdfRenderType
    {
        VPDFRENDER_NORMAL = 0,
        VPDFRENDER_ANNOTATIONS = 1
    }
}
