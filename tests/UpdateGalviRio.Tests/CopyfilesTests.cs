/*
 * Tests Copyfiles against temporary folders assigned directly on a new form, without running its
 * load handler. The first test stages one file for each routing rule and checks where each one
 * lands, that the update folder ends up empty and that all six get a list row. The second test
 * checks that copying into a missing folder sets ErrorFlag and keeps the staged file.
 */
using System;
using System.IO;
using System.Linq;
using Xunit;

namespace UpdateGalviRio.Tests
{
    public class CopyfilesTests
    {
        [Fact]
        public void Copyfiles_PutsEachFileWhereItsRuleSaysAndEmptiesTheUpdateFolder()
        {
            string root = Path.Combine(Path.GetTempPath(), "UpdateGalviRio.Tests." + Path.GetRandomFileName());
            // Each folder gets a trailing separator because Copyfiles joins folder and file name
            // by concatenation.
            string S(string name) => Directory.CreateDirectory(Path.Combine(root, name)).FullName + Path.DirectorySeparatorChar;
            using (var form = new frmUpdateGalviRio())
            {
                form.MainFolder = S("Program");
                form.DataFolder = S("Data");
                form.UpdateFolder = S("Update");
                form.MediaFolder = S("Media");
                // GalviRio.pdb is skipped, so it lands in no folder yet is still removed from
                // Update.
                foreach (var name in new[] { "GalviRio.exe", "Library.INI", "Hello.wav", "Intro.WMV", "Poster.jpg", "GalviRio.pdb" })
                {
                    File.WriteAllText(form.UpdateFolder + name, name);
                }

                form.Copyfiles();

                Assert.Equal(new[] { "GalviRio.exe" }, Names(form.MainFolder));
                Assert.Equal(new[] { "Library.INI" }, Names(form.DataFolder));
                Assert.Equal(new[] { "Hello.wav", "Intro.WMV", "Poster.jpg" }, Names(form.MediaFolder));
                Assert.Empty(Names(form.UpdateFolder));
                Assert.Equal("Hello.wav", File.ReadAllText(form.MediaFolder + "Hello.wav"));
                Assert.False(form.ErrorFlag);
                Assert.Equal(6, form.ListView1.Items.Count);
            }
            Directory.Delete(root, true);
        }

        [Fact]
        public void Copyfiles_KeepsAnUpdateFileThatCouldNotBeCopied()
        {
            string root = Path.Combine(Path.GetTempPath(), "UpdateGalviRio.Tests." + Path.GetRandomFileName());
            using (var form = new frmUpdateGalviRio())
            {
                // Missing is never created, so File.Copy throws, Copied stays false and the staged
                // file is not deleted.
                form.MainFolder = Path.Combine(root, "Missing") + Path.DirectorySeparatorChar;
                form.UpdateFolder = Directory.CreateDirectory(Path.Combine(root, "Update")).FullName + Path.DirectorySeparatorChar;
                File.WriteAllText(form.UpdateFolder + "GalviRio.exe", "new");

                form.Copyfiles();

                Assert.True(form.ErrorFlag);
                Assert.Equal("new", File.ReadAllText(form.UpdateFolder + "GalviRio.exe"));
            }
            Directory.Delete(root, true);
        }

        /// <summary>
        /// Ordinal sorting lets the expected arrays match whatever order the file system lists
        /// files in.
        /// </summary>
        private static string[] Names(string folder) =>
            Directory.GetFiles(folder).Select(Path.GetFileName).OrderBy(n => n, StringComparer.Ordinal).ToArray();
    }
}
