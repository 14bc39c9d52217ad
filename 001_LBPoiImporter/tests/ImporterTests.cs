/*
 * Tests for the POI importer at two levels: end-to-end runs of the command-line program, and
 * direct calls into its header, record and coordinate parsing. ProgramTests writes a CSV into a
 * private temp folder with Data and UserData subfolders, starts the program under Mono, captures
 * its console text and exit code, then reads back the .lpd file in UserData. ImportRuleTests
 * builds one PoiImporterFormat1 and calls parseHeader before parse, since a record is only read
 * against a header that has been accepted. Messages are checked against the program's German
 * texts.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text;
using LBNavigatorConfigurator;
using LBSDK;
using Xunit;

namespace LBPoiImporter.Tests
{
    /// <summary>
    /// Each job runs LBPoiImporter.exe under Mono, as a user starts it, in a fresh folder holding Data and
    /// UserData (Main keeps its options and paths in static fields, so every run needs its own process).
    /// </summary>
    public class ProgramTests : IDisposable
    {
        /// <summary>
        /// The program is expected next to the test assembly, so the build must copy it there.
        /// </summary>
        static readonly string exe = Path.Combine(Path.GetDirectoryName(typeof(ProgramTests).Assembly.Location), "LBPoiImporter.exe");
        /// <summary>
        /// Three records cover comma decimals with an info text, dot decimals with an empty info,
        /// and values already in micro-degrees.
        /// </summary>
        const string Good = "CATEGORY_NAME;POI_NAME;XPOS;YPOS;INFO\r\nSäge;Sägewerk;13,05;47,8;Tor 2\r\n" +
                            "Lager;Holzlager;8.5;47.5;\r\nWald;Polter;16000000;48200000;\r\n";
        /// <summary>
        /// xUnit creates a new instance for each test, so every test gets its own empty folder,
        /// which Dispose removes with its contents.
        /// </summary>
        readonly string dir = Path.Combine(Path.GetTempPath(), "lbpoi-" + Guid.NewGuid().ToString("N"));
        string output;

        public ProgramTests()
        {
            Directory.CreateDirectory(Path.Combine(dir, "Data"));
            Directory.CreateDirectory(Path.Combine(dir, "UserData"));
        }

        public void Dispose() { Directory.Delete(dir, true); }

        string Input(string name, string text)
        {
            // The file is written as Windows-1252 bytes, so the umlauts in the records also check
            // how the importer decodes its input.
            File.WriteAllText(Path.Combine(dir, name), text, Encoding.GetEncoding(1252));
            return name;
        }

        int Run(params string[] args)
        {
            // Arguments are joined with single spaces and no quoting, so none may contain a space;
            // options carry their value attached, as in -oname or -lrun.log.
            var psi = new ProcessStartInfo("mono", "\"" + exe + "\" " + string.Join(" ", args))
            {
                WorkingDirectory = dir, UseShellExecute = false, RedirectStandardOutput = true,
                StandardOutputEncoding = Encoding.UTF8
            };
            // Mono's IOMAP setting makes file-name lookups ignore case, and the fixed locale keeps
            // the child's settings the same on every host.
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            psi.EnvironmentVariables["LC_ALL"] = "C.UTF-8";
            using (var p = Process.Start(psi))
            {
                // Reading starts before the wait, so a full output pipe cannot stall the child
                // while the test waits for it to exit.
                var read = p.StandardOutput.ReadToEndAsync();
                if (!p.WaitForExit(60000)) { p.Kill(); throw new TimeoutException(); }
                output = read.Result;
                return p.ExitCode;
            }
        }

        /// <summary>The POI lines of a written .lpd file, split into fields.</summary>
        string[][] Pois(string name)
        {
            var lines = File.ReadAllLines(Path.Combine(dir, "UserData", name + ".lpd"));
            // The fifth line must read "COUNT n", where n is the number of lines after the five
            // header lines; the POI lines follow as tab-separated fields.
            Assert.Equal("COUNT " + (lines.Length - 5), lines[4]);
            return lines.Skip(5).Select(l => l.Split('\t')).ToArray();
        }

        [Fact]
        public void ImportWritesUserPoiFile()
        {
            Assert.Equal(0, Run(Input("pois.csv", Good)));
            Assert.Contains("3 POIs importiert.", output);
            var pois = Pois("pois");
            Assert.Equal(new[] { "Sägewerk", "Holzlager", "Polter" }, pois.Select(f => f[7]));
            Assert.Equal(new[] { "Säge", "Lager", "Wald" }, pois.Select(f => f[6]));
            // Field 12 holds the INFO text, field 6 the category and field 7 the name.
            Assert.Equal("Tor 2", pois[0][12]);
            // converted from WGS84: neither degrees nor micro-degrees are left
            Assert.All(pois, f => Assert.True(Math.Abs(int.Parse(f[0])) > 100000 && f[0] != "8500000" && f[0] != "16000000"));
            // The three positions in the input are distinct, so they must stay distinct after
            // conversion.
            Assert.Equal(3, pois.Select(f => f[0] + ";" + f[1]).Distinct().Count());
        }

        [Fact]
        public void NoOverwriteRefusesExistingFileAndOptionONamesIt()
        {
            Input("pois.csv", Good);
            Assert.Equal(0, Run("pois.csv"));
            var before = File.ReadAllText(Path.Combine(dir, "UserData", "pois.lpd"));
            // With -noOverwrite an existing output file gives exit code 1 and stays unchanged byte
            // for byte.
            Assert.Equal(1, Run("-noOverwrite", "pois.csv"));
            Assert.Contains("pois.lpd existiert bereits", output);
            Assert.Equal(before, File.ReadAllText(Path.Combine(dir, "UserData", "pois.lpd")));
            // -o sets a different output name, so the same input is accepted.
            Assert.Equal(0, Run("-noOverwrite", "-oanders", "pois.csv"));
            Assert.Equal(3, Pois("anders").Length);
        }

        [Fact]
        public void LogFileGetsTheMessages()
        {
            Assert.Equal(0, Run("-lrun.log", Input("pois.csv", Good)));
            var log = File.ReadAllLines(Path.Combine(dir, "run.log"));
            Assert.Contains("3 POIs importiert.", log);
            Assert.Contains(log, l => l.StartsWith("Ende: "));
            // Each log line also appears on the console.
            Assert.All(log, l => Assert.Contains(l, output));
        }

        [Fact]
        public void LambertGivesOtherCoordinates()
        {
            Input("pois.csv", Good);
            Assert.Equal(0, Run("-omerc", "pois.csv"));
            // -p selects the LAMBERT projection; the same input must then give a different
            // position for every POI than under the default run.
            Assert.Equal(0, Run("-olamb", "-pLAMBERT", "pois.csv"));
            var m = Pois("merc");
            var l = Pois("lamb");
            for (int i = 0; i < 3; i++)
                Assert.NotEqual(m[i][0] + ";" + m[i][1], l[i][0] + ";" + l[i][1]);
        }

        [Theory]
        [InlineData("", null, "Aufruf: LBPoiImporter")]
        [InlineData("-x pois.csv", null, "Unbekanntes Argument: -x")]
        [InlineData("pois.csv zwei.csv", null, "Unbekanntes Argument: zwei.csv")]
        [InlineData("fehlt.csv", null, "Die Datei fehlt.csv kann nicht")]
        [InlineData("pois.csv", "Data", "Datenordner")]
        [InlineData("pois.csv", "UserData", "Benutzerdatenordner")]
        public void RefusesBadCall(string args, string removeFolder, string message)
        {
            Input("pois.csv", Good);
            // Removing Data or UserData must make the program refuse before any output is written.
            if (removeFolder != null) Directory.Delete(Path.Combine(dir, removeFolder));
            Assert.Equal(1, Run(args));
            Assert.Contains(message, output);
            Assert.False(File.Exists(Path.Combine(dir, "UserData", "pois.lpd")));
        }

        [Fact]
        public void BadHeaderStopsImport()
        {
            // The header has no name column, so it is rejected and nothing is imported.
            Assert.Equal(1, Run(Input("h.csv", "CATEGORY_NAME;XPOS;YPOS;FOO\r\nA;8;47;x\r\n")));
            Assert.Contains("Die POIs wurden nicht importiert.", output);
            Assert.Contains("Fehlerhafte Kopfzeile: CATEGORY_NAME;XPOS;YPOS;FOO", output);
            Assert.Contains("Die Kopfzeile muss", output);
            Assert.False(File.Exists(Path.Combine(dir, "UserData", "h.lpd")));
        }

        [Fact]
        public void BadRecordsAreListedAndTheRestImported()
        {
            // Record 2 has a non-numeric angle, record 3 too few fields, and record 4 a zero
            // position; records 1 and 5 are valid, so the run still exits with 0.
            Assert.Equal(0, Run(Input("m.csv", "CATEGORY_NAME;NAME;XPOS;YPOS;ANGLE_FROM;ANGLE_TO\r\nA;eins;8;47;10;20\r\n" +
                                               "A;zwei;8;47;x;20\r\nA;drei;9\r\nA;vier;0;0;;\r\nB;fünf;9;48;;\r\n")));
            Assert.Contains("2 POIs importiert.", output);
            Assert.Contains("3 Datensätze fehlerhaft.", output);
            Assert.Contains("Fehlerhafter Datensatz 2: A;zwei;8;47;x;20", output);
            Assert.Contains("Fehlerhafter Datensatz 3: A;drei;9", output);
            Assert.Contains("Fehlerhafter Datensatz 4: A;vier;0;0;;", output);
            var pois = Pois("m");
            Assert.Equal(new[] { "eins", "fünf" }, pois.Select(f => f[7]));
            // Fields 4 and 5 hold the angles taken from ANGLE_FROM and ANGLE_TO.
            Assert.Equal(new[] { "10", "20" }, pois[0].Skip(4).Take(2));
        }

        [Fact]
        public void ImportWithoutUsablePoisWritesNoFile()
        {
            // An empty category name yields the not-found message and exit code 1; with the second
            // file, where no record is valid, UserData must end up empty.
            Assert.Equal(1, Run(Input("c.csv", "CATEGORY_NAME;NAME;XPOS;YPOS\r\nA;eins;8;47\r\n;zwei;8;47\r\n")));
            Assert.Contains("Kategorie nicht gefunden, Datensatz 2: ;zwei;8;47", output);
            Assert.Contains("Die Kategorie ist in der POI-Datenbank nicht vorhanden.", output);
            Assert.Equal(1, Run(Input("b.csv", "CATEGORY_NAME;NAME;XPOS;YPOS\r\nA;eins;x;y\r\n")));
            Assert.Contains("Fehlerhafter Datensatz 1: A;eins;x;y", output);
            Assert.Empty(Directory.GetFiles(Path.Combine(dir, "UserData")));
        }
    }

    /// <summary>The rules the import rests on, through the importer itself.</summary>
    public class ImportRuleTests
    {
        /// <summary>
        /// A zero handle is passed; the tests here only call header, record and coordinate parsing
        /// on it.
        /// </summary>
        readonly PoiImporterFormat1 importer = new PoiImporterFormat1(IntPtr.Zero, kXGeoDB.kGDB_Projection.kGDB_PJ_MERCATOR);
        static readonly string[] sep = { ";" };

        LBPoi Parse(string header, string record)
        {
            // Both steps must succeed, so a helper failure points at the parser and not at the
            // assertion that follows it.
            Assert.True(importer.parseHeader(header, sep));
            var poi = new LBPoi();
            Assert.True(importer.parse(ref poi, record, sep));
            return poi;
        }

        [Theory]
        [InlineData("CATEGORY_NAME;POI_NAME;XPOS;YPOS", true)]
        [InlineData("category_name;Name;xpos;ypos;EXTRA", true)]
        [InlineData("CATEGORY_NAME;XPOS;YPOS;FOO", false)]
        [InlineData("NAME;XPOS;YPOS;FOO", false)]
        [InlineData("CATEGORY_NAME;NAME;XPOS;FOO", false)]
        [InlineData("CATEGORY_NAME;NAME;XPOS", false)]
        public void HeaderNeedsCategoryPositionAndName(string header, bool ok)
        {
            // Column names match regardless of case, extra columns are allowed, and CATEGORY_NAME,
            // XPOS, YPOS and a name column are all required.
            Assert.Equal(ok, importer.parseHeader(header, sep));
        }

        [Fact]
        public void RecordMapping()
        {
            // NAME wins over POI_NAME, a literal \n in INFO becomes a line break with DEPOT
            // appended as its own line, PROCESS_FILENAME goes to tel1, the entry point copies the
            // position, and missing angles default to 0 and 359.
            var poi = Parse("CATEGORY_NAME;POI_NAME;NAME;XPOS;YPOS;DEPOT;INFO;PROCESS_FILENAME", "A;poi;name;8.5;47.5;D1;Tor\\n2;run.exe");
            Assert.Equal("name", Marshal.PtrToStringUni(poi.name));
            Assert.Equal("Tor\n2\nDEPOT: D1", Marshal.PtrToStringUni(poi.userData));
            Assert.Equal("run.exe", Marshal.PtrToStringUni(poi.tel1));
            Assert.Equal(poi.point, poi.entryPoint);
            Assert.Equal(new short[] { 0, 359 }, new[] { poi.angleFrom, poi.angleTo });
        }

        [Fact]
        public void NumberFormatIsGuessedFromBothCoordinates()
        {
            Assert.Equal(",", importer.numberProvider("1.234,5").NumberDecimalSeparator);
            Assert.Equal(".", importer.numberProvider("1,234.5").NumberDecimalSeparator);
            const string h = "CATEGORY_NAME;NAME;XPOS;YPOS";
            Point dot = Parse(h, "A;n;8.0;47.5").point;
            // "8" alone shows no separator, so "47,5" decides: both records must give the same
            // point as the dot version.
            Assert.Equal(dot, Parse(h, "A;n;8;47,5").point);
            Assert.Equal(dot, Parse(h, "A;n;8,0;47,5").point);
        }

        /// <summary>
        /// Values read as degrees are multiplied by 1,000,000; integers outside the degree range,
        /// such as 181, are taken as they are; an unreadable value leaves both coordinates at 0.
        /// </summary>
        [Theory]
        [InlineData("8,5", "47,5", 8500000, 47500000)]
        [InlineData("-180", "90", -180000000, 90000000)]
        [InlineData("8500000", "47500000", 8500000, 47500000)]
        [InlineData("181", "47", 181, 47)]
        [InlineData("x", "47", 0, 0)]
        public void DegreesBecomeMicroDegreesIntegersStay(string x, string y, int px, int py)
        {
            var p = new Point();
            // The number format here is guessed from x alone.
            PoiImporter.parseCoords(ref p, x, y, importer.numberProvider(x));
            Assert.Equal(new Point(px, py), p);
        }
    }
}
