/*
 * Tests ZipUtil against a small tree that each test builds under its own temporary folder: two
 * files at the top, a dll in bin, a text file in docs, and an empty folder. xUnit makes a new
 * instance of the class for every fact, so the constructor builds the tree and Dispose deletes it.
 * Entries opens a zip and returns its entry names in sorted order, so each assertion can compare
 * them against a fixed array. The facts cover zipping with flag 0, zipping with the SyraVanObjects
 * filter, unzipping over a read-only file, and rejecting an entry that points outside the target.
 */
using System;
using System.IO;
using System.Linq;
using BMClassZip;
using ICSharpCode.SharpZipLib.Zip;
using Xunit;

public class ZipUtilTests : IDisposable
{
    readonly string root = Path.Combine(Path.GetTempPath(), "ziputil-" + Guid.NewGuid().ToString("N"));

    public ZipUtilTests()
    {
        Directory.CreateDirectory(Path.Combine(root, "app", "bin"));
        Directory.CreateDirectory(Path.Combine(root, "app", "docs"));
        Directory.CreateDirectory(Path.Combine(root, "app", "empty"));
        File.WriteAllText(Path.Combine(root, "app", "run.EXE"), "exe");
        File.WriteAllText(Path.Combine(root, "app", "app.config"), "<config/>");
        File.WriteAllText(Path.Combine(root, "app", "bin", "lib.dll"), "dll");
        File.WriteAllText(Path.Combine(root, "app", "docs", "readme.txt"), "text");
    }

    public void Dispose()
    {
        // Clears the read-only attribute first, because a file left read-only can make the
        // recursive delete fail on Windows.
        foreach (var f in Directory.GetFiles(root, "*", SearchOption.AllDirectories)) File.SetAttributes(f, FileAttributes.Normal);
        Directory.Delete(root, true);
    }

    string[] Entries(string zip)
    {
        // Disposing the ZipFile releases its handle, so the zip can be overwritten by a later call
        // or deleted in Dispose.
        using (var z = new ZipFile(zip)) return z.Cast<ZipEntry>().Select(e => e.Name).OrderBy(n => n).ToArray();
    }

    [Fact]
    public void ZipFiles_keeps_every_file_and_empty_folders()
    {
        string zip = Path.Combine(root, "all.zip");
        ZipUtil.ZipFiles(Path.Combine(root, "app"), zip, 0);
        // Names use forward slashes and start with the zipped folder's own name. Folder entries
        // end in '/'.
        Assert.Equal(new[] { "app/app.config", "app/bin/lib.dll", "app/docs/readme.txt", "app/empty/", "app/run.EXE" }, Entries(zip));

        // A folder directly under the root, whose parent path ends in a separator.
        string top = Path.Combine(Path.GetPathRoot(root), Path.GetFileName(root));
        Directory.CreateDirectory(top);
        try
        {
            File.WriteAllText(Path.Combine(top, "lib.dll"), "dll");
            ZipUtil.ZipFiles(top, zip, 0);
            Assert.Equal(new[] { Path.GetFileName(top) + "/lib.dll" }, Entries(zip));
        }
        finally { Directory.Delete(top, true); }
    }

    [Fact]
    public void ZipFiles_SyraVanObjects_keeps_program_files_and_the_folder_the_filter_emptied()
    {
        string zip = Path.Combine(root, "prog.zip");
        ZipUtil.ZipFiles(Path.Combine(root, "app"), zip, ZipUtil.SyraVanObjects);
        // Only readme.txt is dropped here, yet docs/ still appears as an empty folder entry.
        // run.EXE shows that the extension check ignores case.
        Assert.Equal(new[] { "app/app.config", "app/bin/lib.dll", "app/docs/", "app/empty/", "app/run.EXE" }, Entries(zip));
    }

    [Fact]
    public void Unzipfile_restores_the_tree_and_overwrites_a_read_only_file()
    {
        string zip = Path.Combine(root, "all.zip"), target = Path.Combine(root, "out");
        ZipUtil.ZipFiles(Path.Combine(root, "app"), zip, 0);
        // The target file is created in advance with different content and marked read-only, so
        // the test proves that unzipping replaces it.
        Directory.CreateDirectory(Path.Combine(target, "app", "bin"));
        string locked = Path.Combine(target, "app", "bin", "lib.dll");
        File.WriteAllText(locked, "old");
        File.SetAttributes(locked, FileAttributes.ReadOnly);

        ZipUtil.Unzipfile(zip, target);

        Assert.Equal("dll", File.ReadAllText(locked));
        Assert.Equal("text", File.ReadAllText(Path.Combine(target, "app", "docs", "readme.txt")));
        Assert.True(Directory.Exists(Path.Combine(target, "app", "empty")));
    }

    [Fact]
    public void Unzipfile_refuses_an_entry_outside_the_target()
    {
        string zip = Path.Combine(root, "evil.zip"), target = Path.Combine(root, "out");
        Directory.CreateDirectory(target);
        using (var z = new ZipOutputStream(File.Create(zip)))
        {
            // From target root/out, "../x.txt" resolves to root/x.txt, and the assertion after the
            // throw checks that nothing was written there.
            z.PutNextEntry(new ZipEntry("../x.txt"));
            z.Write(new byte[] { 1 }, 0, 1);
        }
        Assert.Throws<ApplicationException>(() => ZipUtil.Unzipfile(zip, target));
        Assert.False(File.Exists(Path.Combine(root, "x.txt")));
    }
}
