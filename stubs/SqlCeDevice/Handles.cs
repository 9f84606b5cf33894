// Stand-in for the handheld SQL CE device API: the handle table that plays the native pointers.
using System;
using System.Collections.Generic;

namespace SqlCeDevice
{
    /// <summary>
    /// Hands out IntPtr handles for the stand-in's objects, as the native library hands out pointers.
    /// A handle is never reused, so a stale one finds nothing.
    /// </summary>
    internal static class Handles
    {
        static readonly object s_lock = new object();
        static readonly Dictionary<long, object> s_objects = new Dictionary<long, object>();
        static long s_next = 0x1000;

        public static IntPtr Add(object obj)
        {
            lock (s_lock)
            {
                s_next += 8;
                s_objects[s_next] = obj;
                return new IntPtr(s_next);
            }
        }

        public static T Get<T>(IntPtr handle) where T : class
        {
            lock (s_lock)
            {
                object obj;
                s_objects.TryGetValue(handle.ToInt64(), out obj);
                return obj as T;
            }
        }

        public static void Remove(IntPtr handle)
        {
            lock (s_lock)
            {
                s_objects.Remove(handle.ToInt64());
            }
        }
    }
}
