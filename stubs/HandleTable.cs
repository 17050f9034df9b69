// Stand-in for the Windows handles that the image DLLs and the display control hand out (DIB and
// DC handles): a table from numbers to the objects they name, shared by the stand-ins.
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Stubs
{
    public static class HandleTable
    {
        static readonly Dictionary<long, object> objects = new Dictionary<long, object>();
        static long next = 0x1000;

        public static long Add(object value)
        {
            lock (objects) { objects[++next] = value; return next; }
        }

        public static T Get<T>(long handle) where T : class
        {
            object value;
            lock (objects) { objects.TryGetValue(handle, out value); }
            return value as T;
        }

        public static void Replace(long handle, object value)
        {
            lock (objects) { objects[handle] = value; }
        }

        public static void Remove(long handle)
        {
            lock (objects) { objects.Remove(handle); }
        }
    }

    /// <summary>What a DC handle names: a Graphics that draws in image coordinates, and its window.</summary>
    public class DeviceContext
    {
        public Graphics Graphics;
        public Control Window;
    }
}
