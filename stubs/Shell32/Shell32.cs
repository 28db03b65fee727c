// Stand-in for the COM interop assembly of the Windows shell ("Microsoft Shell Controls And Automation",
// namespace Shell32). There is no COM shell here: these are the interfaces DA01's write-to-CD path names,
// so that the code compiles; no class implements them, and the path is only reached with a CD drive.
using System.Collections;

namespace Shell32
{
    public interface Shell { Folder NameSpace(object vDir); }
    public interface Folder { FolderItems Items(); }
    public interface FolderItems : IEnumerable { FolderItem Item(object index = null); }
    public interface FolderItem { FolderItemVerbs Verbs(); }
    public interface FolderItemVerbs : IEnumerable { }
    public interface FolderItemVerb { string Name { get; } void DoIt(); }
}
