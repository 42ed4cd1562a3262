// Stand-in for the Windows Script Runtime's FileSystemObject (scrrun.dll, reached by
// CreateObject("Scripting.FileSystemObject"); COM, not to be had here): the members the code
// calls, done on the file system.
using System.IO;
using System.Runtime.InteropServices;

namespace Scripting
{
    [ProgId("Scripting.FileSystemObject")]
    public class FileSystemObject
    {
        public bool FileExists(string FileSpec) => File.Exists(FileSpec);
        public void DeleteFile(string FileSpec, bool Force = false) => File.Delete(FileSpec);
    }
}
