using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using System.Xml.Linq;
using Microsoft.VisualBasic;
using Xunit;

namespace testxerproj.Tests
{
	// Runs the converter as its users do: the host stand-in writes the settings and starts it under Mono.
	public class ConverterTests
	{
		static readonly string Bin = AppDomain.CurrentDomain.BaseDirectory;
		static readonly XNamespace Ns = "http://schemas.microsoft.com/project";
		readonly string dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "xertest-" + Guid.NewGuid().ToString("N"))).FullName;

		const string Xer = "ERMHDR\t19.12\n" +
			"%T\tPROJECT\n%F\tproj_id\tproj_short_name\n%R\t101\tALPHA\n%R\t102\tBETA\n" +
			"%T\tPROJWBS\n%F\twbs_id\tproj_id\tparent_wbs_id\tseq_num\tproj_node_flag\twbs_short_name\twbs_name\n" +
			"%R\t1\t101\t\t0\tY\tALPHA\tAlpha\n%R\t2\t102\t\t0\tY\tBETA\tBeta\n%R\t3\t102\t2\t1\tN\tDES\tDesign\n" +
			"%T\tTASK\n%F\ttask_id\tproj_id\twbs_id\ttask_code\ttask_name\ttask_type\tstatus_code\tphys_complete_pct\trsrc_id\ttarget_start_date\ttarget_end_date\tearly_start_date\tearly_end_date\n" +
			"%R\t1001\t101\t1\tA100\tAlpha work\tTT_Task\tTK_NotStart\t0\t\t2024-01-02 08:00\t2024-01-05 17:00\t2024-01-02 08:00\t2024-01-05 17:00\n" +
			"%R\t2001\t102\t3\tB100\tSpecify\tTT_Task\tTK_Active\t40\t7\t2024-02-01 08:00\t2024-02-09 17:00\t2024-02-02 08:00\t2024-02-12 17:00\n" +
			"%R\t2002\t102\t3\tB200\tDesign review\tTT_Mile\tTK_NotStart\t0\t\t2024-02-15 08:00\t2024-02-15 08:00\t2024-02-16 08:00\t2024-02-16 08:00\n%E\n";

		// Starts the converter with these settings; answers each message box it shows, and returns how many.
		static int Convert(string fin, string fout, string type, string id)
		{
			Process host = Process.Start(new ProcessStartInfo("mono", string.Join(" ", new[] { Path.Combine(Bin, "hoststart.exe"), Path.Combine(Bin, "testxerproj.exe"),
				"FileConverterIn=" + fin, "FileConverterOut=" + fout, "FileConverterInFileType=" + type, "FileConverterInXERProjID=" + id, "FileConverterDone=0" }.Select(a => "\"" + a + "\"")))
			{ UseShellExecute = false });
			int boxes = 0;
			for (int waited = 0; !host.WaitForExit(500); waited += 500)
			{
				Assert.True(waited < 60000, "the converter did not end");
				string box = Xdotool("search --onlyvisible --name ^testxerproj$").Split('\n').FirstOrDefault(w => w.Trim().Length > 0);
				if (box != null && Xdotool("windowfocus " + box + " key Return") != null) boxes++;
			}
			return boxes;
		}

		static string Xdotool(string args)
		{
			Process p = Process.Start(new ProcessStartInfo("xdotool", args) { UseShellExecute = false, RedirectStandardOutput = true });
			string output = p.StandardOutput.ReadToEnd();
			p.WaitForExit();
			return output;
		}

		static string Done() => Interaction.GetSetting("milestones", "cyvovex", "FileConverterDone", "");

		[Fact]
		public void XerProjectConvertsWithTheMappedFields()
		{
			string fin = Path.Combine(dir, "two.xer"), fout = Path.Combine(dir, "out.xml");
			File.WriteAllText(fin, Xer);
			Assert.Equal(0, Convert(fin, fout, "xer", "102"));
			Assert.Equal("1", Done());
			XElement project = XDocument.Load(fout).Root;
			Assert.Equal("BETA", (string)project.Element(Ns + "Name"));
			XElement[] tasks = project.Element(Ns + "Tasks").Elements(Ns + "Task").ToArray();
			Assert.Equal(new[] { "Design", "Specify", "Design review" }, tasks.Select(t => (string)t.Element(Ns + "Name")));
			Assert.Equal(new[] { 1, 2, 2 }, tasks.Select(t => (int)t.Element(Ns + "OutlineLevel")));
			XElement specify = tasks[1];
			Assert.Equal(new[] { "B100", "TT_Task", "TK_Active", "102", "7" }, specify.Elements(Ns + "ExtendedAttribute").Select(a => (string)a.Element(Ns + "Value")));
			Assert.Equal("2024-02-01T08:00:00", (string)specify.Element(Ns + "Baseline").Element(Ns + "Start"));
			Assert.Equal("2024-02-09T17:00:00", (string)specify.Element(Ns + "Baseline").Element(Ns + "Finish"));
			Assert.Equal("2024-02-02T08:00:00", (string)specify.Element(Ns + "Start"));
			Assert.Equal("40", (string)specify.Element(Ns + "PercentComplete"));
			Assert.Equal("1", (string)tasks[2].Element(Ns + "Milestone"));
			Assert.Equal("1", (string)tasks[0].Element(Ns + "Summary"));
		}

		[Fact]
		public void WithoutAProjectIdTheFirstProjectIsTakenAndTheUniversalReaderReadsMspdi()
		{
			string fin = Path.Combine(dir, "two.xer"), first = Path.Combine(dir, "first.xml"), again = Path.Combine(dir, "again.xml");
			File.WriteAllText(fin, Xer);
			Assert.Equal(0, Convert(fin, first, "xer", ""));
			Assert.Equal("ALPHA", (string)XDocument.Load(first).Root.Element(Ns + "Name"));
			Assert.Equal(0, Convert(first, again, "mspdi", ""));
			Assert.Equal("1", Done());
			Assert.Equal(File.ReadAllText(first), File.ReadAllText(again));
		}

		[Fact]
		public void AFileThatIsNoScheduleShowsTheErrorAndLeavesDoneUnset()
		{
			string fin = Path.Combine(dir, "notes.txt"), fout = Path.Combine(dir, "out.xml");
			File.WriteAllText(fin, "meeting notes, no schedule");
			Assert.Equal(1, Convert(fin, fout, "mpp", ""));
			Assert.Equal("0", Done());
			Assert.False(File.Exists(fout));
		}
	}
}
