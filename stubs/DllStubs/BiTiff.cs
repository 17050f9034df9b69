// Stand-in for the TIFF DLL that 001 uses: TIFF pages come from the BITiffCtrl stand-in as packed DIBs,
// and an annotation handle of the RalnoLix.dll stand-in is kept in a private TIFF tag as the bytes
// AnnoGetSaveData gives and AnnoCreateOnLoad takes.
using System;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using Stubs;

namespace Annotation
{
    public static class BiTiff
    {
        const string RalnoLixDll = "RalnoLix.dll";
        [DllImport(RalnoLixDll)] static extern IntPtr CreateAnnoHandle();
        [DllImport(RalnoLixDll)] static extern int AnnoGetSaveCount(IntPtr pAnno);
        [DllImport(RalnoLixDll)] static extern int AnnoGetSaveData(IntPtr pAnno, byte[] data, int lMax);
        [DllImport(RalnoLixDll)] static extern IntPtr AnnoCreateOnLoad(byte[] data, int lLength);

        public static IntPtr LoadTiffIntoDIB(string fileName, int page, bool flag)
        {
            return BiDIB.TakeImage(new BITiffCtrl().LoadTiffIntoDIB(fileName, page, flag));
        }

        public static int GetNumberOfImagesInTiffFile(string fileName)
        {
            return new BITiffCtrl().GetNumberOfImagesInTiffFile(fileName);
        }

        /// <summary>Tag 0 names the annotation tag, 65001.</summary>
        static int Tag(uint tiffTagId)
        {
            return tiffTagId == 0 ? 65001 : (int)tiffTagId;
        }

        /// <summary>Every page's objects into the tag of the first page.</summary>
        public static bool SaveAnnotationIntoTiff(string fileName, IntPtr hAnno, uint tiffTagId)
        {
            return SaveAnnotationIntoTiffExt(fileName, hAnno, tiffTagId, 1, -1, 0);
        }

        /// <summary>Mode 1 replaces what the tag of TIFF page saveIndex holds, mode 2 adds to it; with
        /// pageToSave -1 every page's objects are saved, else only those of that page.</summary>
        public static bool SaveAnnotationIntoTiffExt(string fileName, IntPtr hAnno, uint tiffTagId, byte saveMode, int pageToSave, int saveIndex)
        {
            byte[] data = new byte[AnnoGetSaveCount(hAnno)], old;
            AnnoGetSaveData(hAnno, data, data.Length);
            if (pageToSave >= 0)
            {
                // the chunks after the 8-byte header: an id, a length, then the object, whose page is its second int
                MemoryStream kept = new MemoryStream();
                kept.Write(data, 0, 8);
                for (int at = 8; at < data.Length; at += 8 + BitConverter.ToInt32(data, at + 4))
                    if (BitConverter.ToInt32(data, at + 12) == pageToSave) kept.Write(data, at, 8 + BitConverter.ToInt32(data, at + 4));
                data = kept.ToArray();
            }
            if (saveMode == 2 && BITiffCtrl.ReadTag(fileName, Tag(tiffTagId), out old, (short)saveIndex))
                data = old.Concat(data.Skip(8)).ToArray();
            return BITiffCtrl.WriteTag(fileName, Tag(tiffTagId), data, (short)saveIndex);
        }

        /// <summary>The annotation kept in the first page's tag, or an empty one; zero when the file is no TIFF.</summary>
        public static IntPtr LoadAnnotationFromTiff(string fileName, uint tiffTagId)
        {
            byte[] data;
            if (GetNumberOfImagesInTiffFile(fileName) == 0) return IntPtr.Zero;
            return BITiffCtrl.ReadTag(fileName, Tag(tiffTagId), out data) ? AnnoCreateOnLoad(data, data.Length) : CreateAnnoHandle();
        }
    }
}
