// Stand-in for MPXJ's Microsoft Project XML (MSPDI) writer and reader, and its readers chosen by
// file content or name. Task fields: UID, ID, Name, WBS, OutlineLevel, Start, Finish, Duration,
// PercentComplete, Summary, Milestone, the baseline (Number 0) and Text1-Text5 as extended attributes.
using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using net.sf.mpxj.primavera;
using net.sf.mpxj.reader;
using net.sf.mpxj.writer;

namespace net.sf.mpxj.mspdi
{
	public class MSPDIWriter : ProjectWriter
	{
		internal static readonly XNamespace Ns = "http://schemas.microsoft.com/project";
		internal static readonly int[] TextFieldIDs = { 188743731, 188743734, 188743737, 188743740, 188743743 };

		public void write(ProjectFile project, string fileName)
		{
			XElement root = new XElement(Ns + "Project",
				new XElement(Ns + "Name", project.Name),
				new XElement(Ns + "Title", project.Name),
				Date("StartDate", project.Start),
				Date("FinishDate", project.Finish),
				new XElement(Ns + "ExtendedAttributes", TextFieldIDs.Select((id, i) => new XElement(Ns + "ExtendedAttribute",
					new XElement(Ns + "FieldID", id), new XElement(Ns + "FieldName", "Text" + (i + 1))))),
				new XElement(Ns + "Tasks", project.Tasks.Select(t => new XElement(Ns + "Task",
					new XElement(Ns + "UID", t.UniqueID),
					new XElement(Ns + "ID", t.ID),
					new XElement(Ns + "Name", t.Name),
					new XElement(Ns + "WBS", t.WBS),
					new XElement(Ns + "OutlineLevel", t.OutlineLevel),
					Date("Start", t.Start),
					Date("Finish", t.Finish),
					new XElement(Ns + "Duration", "PT" + Math.Round(t.DurationHours, 2).ToString(CultureInfo.InvariantCulture) + "H0M0S"),
					new XElement(Ns + "PercentComplete", Math.Round(t.PercentComplete).ToString(CultureInfo.InvariantCulture)),
					new XElement(Ns + "Summary", t.Summary ? 1 : 0),
					new XElement(Ns + "Milestone", t.Milestone ? 1 : 0),
					t.Text.Select((text, i) => text == null ? null : new XElement(Ns + "ExtendedAttribute",
						new XElement(Ns + "FieldID", TextFieldIDs[i]), new XElement(Ns + "Value", text))),
					t.BaselineStart == null && t.BaselineFinish == null ? null : new XElement(Ns + "Baseline",
						new XElement(Ns + "Number", 0), Date("Start", t.BaselineStart), Date("Finish", t.BaselineFinish))))));
			new XDocument(new XDeclaration("1.0", "UTF-8", "yes"), root).Save(fileName);
		}

		private static XElement Date(string name, DateTime? value) =>
			value == null ? null : new XElement(Ns + name, value.Value.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture));
	}

	public class MSPDIReader : ProjectReader
	{
		private static readonly XNamespace Ns = MSPDIWriter.Ns;

		public ProjectFile read(string fileName)
		{
			XElement root;
			try { root = XDocument.Load(fileName).Root; }
			catch (System.Xml.XmlException e) { throw new MPXJException(fileName + " is not a Microsoft Project XML file: " + e.Message); }
			if (root.Name != Ns + "Project") throw new MPXJException(fileName + " is not a Microsoft Project XML file");
			ProjectFile project = new ProjectFile { Name = (string)root.Element(Ns + "Name") ?? (string)root.Element(Ns + "Title") ?? "" };
			foreach (XElement x in root.Elements(Ns + "Tasks").Elements(Ns + "Task"))
			{
				Task t = new Task
				{
					UniqueID = (int?)x.Element(Ns + "UID") ?? 0,
					Name = (string)x.Element(Ns + "Name") ?? "",
					WBS = (string)x.Element(Ns + "WBS") ?? "",
					OutlineLevel = (int?)x.Element(Ns + "OutlineLevel") ?? 1,
					Start = Dates.Parse((string)x.Element(Ns + "Start")),
					Finish = Dates.Parse((string)x.Element(Ns + "Finish")),
					DurationHours = Hours((string)x.Element(Ns + "Duration")),
					PercentComplete = (double?)x.Element(Ns + "PercentComplete") ?? 0,
					Summary = (string)x.Element(Ns + "Summary") == "1",
					Milestone = (string)x.Element(Ns + "Milestone") == "1",
				};
				XElement baseline = x.Elements(Ns + "Baseline").FirstOrDefault(b => (string)b.Element(Ns + "Number") == "0");
				if (baseline != null)
				{
					t.BaselineStart = Dates.Parse((string)baseline.Element(Ns + "Start"));
					t.BaselineFinish = Dates.Parse((string)baseline.Element(Ns + "Finish"));
				}
				foreach (XElement attribute in x.Elements(Ns + "ExtendedAttribute"))
				{
					int text = Array.IndexOf(MSPDIWriter.TextFieldIDs, (int?)attribute.Element(Ns + "FieldID") ?? 0);
					if (text >= 0) t.Text[text] = (string)attribute.Element(Ns + "Value");
				}
				project.Tasks.Add(t);
			}
			project.Finished();
			return project;
		}

		// PT8H0M0S, PT1.5H30M0S …: hours plus minutes.
		private static double Hours(string duration)
		{
			System.Text.RegularExpressions.Match m = System.Text.RegularExpressions.Regex.Match(duration ?? "", @"^PT([\d.]+)H([\d.]+)M");
			return m.Success ? double.Parse(m.Groups[1].Value, CultureInfo.InvariantCulture) + double.Parse(m.Groups[2].Value, CultureInfo.InvariantCulture) / 60 : 0;
		}
	}
}

namespace net.sf.mpxj.reader
{
	public class UniversalProjectReader
	{
		// Tells the format by the file's content, not its name.
		public ProjectFile read(string fileName)
		{
			string head = File.ReadAllText(fileName).TrimStart('\uFEFF', ' ', '\r', '\n', '\t');
			if (head.StartsWith("ERMHDR")) return new PrimaveraXERFileReader().read(fileName);
			if (head.StartsWith("<")) return new mspdi.MSPDIReader().read(fileName);
			throw new MPXJException("Unsupported file type: " + fileName);
		}
	}

	public static class ProjectReaderUtility
	{
		public static ProjectReader getProjectReader(string fileName)
		{
			switch (Path.GetExtension(fileName).ToLowerInvariant())
			{
				case ".xer": return new PrimaveraXERFileReader();
				case ".xml": return new mspdi.MSPDIReader();
				default: throw new MPXJException("Cannot read files of type " + Path.GetExtension(fileName));
			}
		}
	}
}
