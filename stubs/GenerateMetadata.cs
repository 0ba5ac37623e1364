// Stand-in for System.EnterpriseServices.Internal.GenerateMetadata.SearchPath, which throws
// NotImplementedException under Mono. The LCD test view program (008) compiles this class in place
// of System.EnterpriseServices. Written from its callers: it looks for a file as the Win32
// SearchPath call does and writes the full path, NUL-terminated, into the caller's buffer string.
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;

namespace System.EnterpriseServices.Internal
{
    public class GenerateMetadata
    {
        /// <summary>
        /// Looks for fileName (with extension added when it has none) in the folders of path, or,
        /// when path is null, in the program's folder, the current folder and PATH. Returns the
        /// length of the full path written into buffer, the size needed when buffer is too small,
        /// or 0 when the file is not found.
        /// </summary>
        public static int SearchPath(string path, string fileName, string extension, int numBufferChars, string buffer, int[] filePart)
        {
            string[] folders = path != null ? path.Split(';')
                : new[] { AppDomain.CurrentDomain.BaseDirectory, Environment.CurrentDirectory }
                    .Concat((Environment.GetEnvironmentVariable("PATH") ?? "").Split(Path.PathSeparator)).ToArray();
            if (extension != null && !Path.HasExtension(fileName))
                fileName += extension;

            foreach (string folder in folders.Where(f => f.Length > 0))
            {
                string fullPath = Path.GetFullPath(Path.Combine(folder, fileName));
                if (!File.Exists(fullPath))
                    continue;
                if (fullPath.Length + 1 > Math.Min(numBufferChars, buffer.Length))
                    return fullPath.Length + 1;
                // The buffer string is filled in place, as the native call does with its buffer.
                GCHandle pin = GCHandle.Alloc(buffer, GCHandleType.Pinned);
                try
                {
                    Marshal.Copy((fullPath + '\0').ToCharArray(), 0, pin.AddrOfPinnedObject(), fullPath.Length + 1);
                }
                finally
                {
                    pin.Free();
                }
                return fullPath.Length;
            }
            return 0;
        }
    }
}
