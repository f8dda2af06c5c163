// Example: zip a folder with BMClassZip.ZipUtil, then unzip it into another folder.
using System;
using System.IO;
using BMClassZip;

class Program
{
    static int Main(string[] args)
    {
        if (args.Length != 2)
        {
            Console.WriteLine("usage: ZipExample.exe <folder to zip> <folder to unzip into>");
            return 1;
        }
        string folder = Path.GetFullPath(args[0]);
        // The archive goes into the temp folder and is named after the folder being zipped;
        // ZipFiles uses File.Create, so an older archive of that name is replaced.
        string zip = Path.Combine(Path.GetTempPath(), Path.GetFileName(folder.TrimEnd('/')) + ".zip");
        // Selector 0 is not SyraVanObjects, so every file is archived, and each empty folder is
        // stored as a directory entry.
        ZipUtil.ZipFiles(folder, zip, 0);
        Console.WriteLine("zipped " + folder + " into " + zip + " (" + new FileInfo(zip).Length + " bytes)");
        // Entry names begin with the zipped folder's own name, so the files land in a subfolder of
        // that name under the target. Existing files there, including read-only ones, are
        // overwritten.
        ZipUtil.Unzipfile(zip, Path.GetFullPath(args[1]));
        Console.WriteLine("unzipped " + zip + " into " + Path.GetFullPath(args[1]) + ":");
        foreach (string f in Directory.GetFiles(Path.GetFullPath(args[1]), "*", SearchOption.AllDirectories))
            Console.WriteLine("  " + f);
        return 0;
    }
}
