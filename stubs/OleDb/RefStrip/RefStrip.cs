// Part of the System.Data.OleDb stand-in: copies a System.Data reference assembly with the public types of
// namespace System.Data.OleDb made internal. Usage: RefStrip <in System.Data.dll> <out System.Data.dll>
using System;
using System.IO;
using Mono.Cecil;

static class RefStrip
{
    static int Main(string[] args)
    {
        var resolver = new DefaultAssemblyResolver();
        resolver.AddSearchDirectory(Path.GetDirectoryName(Path.GetFullPath(args[0])));
        using (var asm = AssemblyDefinition.ReadAssembly(args[0], new ReaderParameters { AssemblyResolver = resolver }))
        {
            foreach (TypeDefinition t in asm.MainModule.Types)
                if (t.Namespace == "System.Data.OleDb" && t.IsPublic) t.IsPublic = false;
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(args[1])));
            asm.Write(args[1]);
        }
        return 0;
    }
}
