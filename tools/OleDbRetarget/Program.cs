// OleDbRetarget: points an assembly's type references in namespace System.Data.OleDb at the
// stand-in assembly (stubs/OleDb), which declares those types and runs the SQL on SQLite.
//
// The program's parts are compiled against System.Data (Visual Basic cannot compile a project
// that sees two assemblies declaring System.Data.OleDb.OleDbConnection, BC30560); after the
// compile step build/OleDb.targets runs this tool on the project's intermediate assembly, so that
// every part binds to the one stand-in at run time.
//
// usage: OleDbRetarget <assembly.dll> <stand-in.dll> <stamp file> [<namespace or type> <framework assembly>]
// The stamp file gets "retargeted" when the assembly refers to the stand-in afterwards, "none"
// when it uses no System.Data.OleDb type. The optional pair retargets another namespace or one
// type instead (build/Mutex.targets: System.Threading.Mutex from mscorlib to stubs/Threading).
using System;
using System.IO;
using System.Linq;
using Mono.Cecil;

internal static class Program
{
    private static string OleDbNamespace = "System.Data.OleDb";
    private static string FrameworkAssembly = "System.Data";

    private static int Main(string[] args)
    {
        if (args.Length != 3 && args.Length != 5)
        {
            Console.Error.WriteLine("usage: OleDbRetarget <assembly.dll> <stand-in.dll> <stamp file> [<namespace or type> <framework assembly>]");
            return 2;
        }
        if (args.Length == 5)
        {
            OleDbNamespace = args[3];
            FrameworkAssembly = args[4];
        }
        string target = Path.GetFullPath(args[0]);
        string standInPath = Path.GetFullPath(args[1]);
        string stamp = args[2];
        try
        {
            AssemblyNameDefinition standInName;
            using (var standIn = AssemblyDefinition.ReadAssembly(standInPath))
            {
                standInName = standIn.Name;
            }
            string result = Retarget(target, standInName);
            File.WriteAllText(stamp, result + Environment.NewLine);
            return 0;
        }
        catch (Exception ex)
        {
            Console.Error.WriteLine("OleDbRetarget: error: " + target + ": " + ex.Message);
            return 1;
        }
    }

    private static string Retarget(string target, AssemblyNameDefinition standInName)
    {
        string pdb = Path.ChangeExtension(target, ".pdb");
        bool withSymbols = File.Exists(pdb);
        var readerParameters = new ReaderParameters { InMemory = true, ReadSymbols = withSymbols };
        bool changed = false;
        bool usesStandIn;
        using (var assembly = AssemblyDefinition.ReadAssembly(target, readerParameters))
        {
            ModuleDefinition module = assembly.MainModule;
            AssemblyNameReference standInRef = module.AssemblyReferences
                .FirstOrDefault(r => r.Name == standInName.Name);
            foreach (TypeReference typeRef in module.GetTypeReferences())
            {
                // Nested types take their scope from the enclosing type.
                if (typeRef.DeclaringType != null || (typeRef.Namespace != OleDbNamespace && typeRef.FullName != OleDbNamespace))
                {
                    continue;
                }
                if (!(typeRef.Scope is AssemblyNameReference scope) || scope.Name != FrameworkAssembly)
                {
                    continue;
                }
                if (standInRef == null)
                {
                    standInRef = new AssemblyNameReference(standInName.Name, standInName.Version);
                    module.AssemblyReferences.Add(standInRef);
                }
                typeRef.Scope = standInRef;
                changed = true;
            }
            usesStandIn = standInRef != null;
            if (changed)
            {
                string tmp = target + ".retarget.tmp";
                string tmpPdb = Path.ChangeExtension(tmp, ".pdb");
                var writerParameters = new WriterParameters { WriteSymbols = withSymbols, DeterministicMvid = true };
                assembly.Write(tmp, writerParameters);
                assembly.Dispose();
                File.Move(tmp, target, true);
                if (withSymbols && File.Exists(tmpPdb))
                {
                    File.Move(tmpPdb, pdb, true);
                }
            }
        }
        return usesStandIn ? "retargeted" : "none";
    }
}
