// Stand-in for MPXJ's XER reader: reads the tab-separated Primavera export (%T table, %F field
// names, %R rows), keeps one project (the one set by setProjectID, else the first) and turns its
// WBS into summary tasks over its activities. The activity field map is applied while reading.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using net.sf.mpxj.reader;

namespace net.sf.mpxj.primavera
{
	public class PrimaveraXERFileReader : ProjectReader
	{
		private int projectID;
		private readonly java.util.Map resourceFieldMap = new java.util.Map();
		private readonly java.util.Map wbsFieldMap = new java.util.Map();
		private readonly java.util.Map assignmentFieldMap = new java.util.Map();
		private readonly java.util.Map activityFieldMap = new java.util.Map();

		public void setProjectID(int id) { projectID = id; }
		public java.util.Map getResourceFieldMap() => resourceFieldMap;
		public java.util.Map getWbsFieldMap() => wbsFieldMap;
		public java.util.Map getAssignmentFieldMap() => assignmentFieldMap;
		public java.util.Map getActivityFieldMap() => activityFieldMap;

		public ProjectFile read(string fileName)
		{
			Dictionary<string, List<Dictionary<string, string>>> tables = ReadTables(fileName);
			List<Dictionary<string, string>> projects = Rows(tables, "PROJECT");
			Dictionary<string, string> proj = projectID == 0 ? projects.FirstOrDefault() : projects.FirstOrDefault(p => Field(p, "proj_id") == projectID.ToString());
			if (proj == null) throw new MPXJException(projectID == 0 ? "No project in " + fileName : "No project with proj_id " + projectID + " in " + fileName);
			string pid = Field(proj, "proj_id");
			ProjectFile project = new ProjectFile { Name = Field(proj, "proj_short_name") };

			List<Dictionary<string, string>> wbs = Rows(tables, "PROJWBS").Where(w => Field(w, "proj_id") == pid).ToList();
			List<Dictionary<string, string>> activities = Rows(tables, "TASK").Where(t => Field(t, "proj_id") == pid).ToList();
			// The project's own node (proj_node_flag Y) is the project itself: its children are level 1.
			HashSet<string> wbsIds = new HashSet<string>(wbs.Where(w => Field(w, "proj_node_flag") != "Y").Select(w => Field(w, "wbs_id")));
			AddLevel(project, wbs.Where(w => Field(w, "proj_node_flag") != "Y").ToList(), activities, wbsIds, null, "", 1);

			foreach (Task summary in project.Tasks.Where(t => t.Summary).Reverse())
			{
				int at = project.Tasks.IndexOf(summary);
				List<Task> children = project.Tasks.Skip(at + 1).TakeWhile(t => t.OutlineLevel > summary.OutlineLevel).Where(t => t.Start != null).ToList();
				if (children.Count == 0) continue;
				summary.Start = children.Min(t => t.Start);
				summary.Finish = children.Max(t => t.Finish);
				summary.DurationHours = (summary.Finish.Value - summary.Start.Value).TotalDays * 8;
			}
			project.Finished();
			return project;
		}

		// Activities of one WBS node first, then its child nodes, each child in seq_num order.
		private void AddLevel(ProjectFile project, List<Dictionary<string, string>> wbs, List<Dictionary<string, string>> activities, HashSet<string> wbsIds, string parent, string prefix, int level)
		{
			Func<string, string> inTree = id => wbsIds.Contains(id) ? id : null;
			foreach (Dictionary<string, string> row in activities.Where(a => inTree(Field(a, "wbs_id")) == parent))
				project.Tasks.Add(Activity(row, prefix, level));
			foreach (Dictionary<string, string> node in wbs.Where(w => inTree(Field(w, "parent_wbs_id")) == parent).OrderBy(w => int.TryParse(Field(w, "seq_num"), out int n) ? n : 0))
			{
				string code = prefix + Field(node, "wbs_short_name");
				project.Tasks.Add(new Task { Name = Field(node, "wbs_name"), WBS = code, OutlineLevel = level, Summary = true });
				AddLevel(project, wbs, activities, wbsIds, Field(node, "wbs_id"), code + ".", level + 1);
			}
		}

		private Task Activity(Dictionary<string, string> row, string prefix, int level)
		{
			string type = Field(row, "task_type");
			Task task = new Task
			{
				UniqueID = int.TryParse(Field(row, "task_id"), out int uid) ? uid : 0,
				Name = Field(row, "task_name"),
				WBS = prefix + Field(row, "task_code"),
				OutlineLevel = level,
				Start = First(row, "act_start_date", "restart_date", "early_start_date", "target_start_date"),
				Finish = First(row, "act_end_date", "reend_date", "early_end_date", "target_end_date"),
				Milestone = type == "TT_Mile" || type == "TT_FinMile",
				DurationHours = double.TryParse(Field(row, "target_drtn_hr_cnt"), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out double hours) ? hours : 0,
				PercentComplete = Field(row, "status_code") == "TK_Complete" ? 100 : double.TryParse(Field(row, "phys_complete_pct"), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out double pct) ? pct : 0,
			};
			if (task.Milestone) task.Finish = task.Start = task.Start ?? task.Finish;
			foreach (KeyValuePair<object, object> entry in activityFieldMap.Entries)
				if (entry.Key is TaskField field) task.Set(field, Field(row, Convert.ToString(entry.Value)));
			return task;
		}

		private static DateTime? First(Dictionary<string, string> row, params string[] columns)
		{
			foreach (string column in columns)
			{
				DateTime? d = Dates.Parse(Field(row, column));
				if (d != null) return d;
			}
			return null;
		}

		private static string Field(Dictionary<string, string> row, string column) => row.TryGetValue(column, out string v) ? v : null;

		private static List<Dictionary<string, string>> Rows(Dictionary<string, List<Dictionary<string, string>>> tables, string name) =>
			tables.TryGetValue(name, out List<Dictionary<string, string>> rows) ? rows : new List<Dictionary<string, string>>();

		internal static Dictionary<string, List<Dictionary<string, string>>> ReadTables(string fileName)
		{
			Dictionary<string, List<Dictionary<string, string>>> tables = new Dictionary<string, List<Dictionary<string, string>>>();
			List<Dictionary<string, string>> current = null;
			string[] fields = null;
			string[] lines = File.ReadAllLines(fileName);
			if (lines.Length == 0 || !lines[0].StartsWith("ERMHDR")) throw new MPXJException(fileName + " is not an XER file");
			foreach (string line in lines)
			{
				string[] parts = line.Split('\t');
				switch (parts[0])
				{
					case "%T":
						current = tables[parts[1].Trim()] = new List<Dictionary<string, string>>();
						break;
					case "%F":
						fields = parts.Skip(1).Select(f => f.Trim()).ToArray();
						break;
					case "%R":
						if (current == null || fields == null) throw new MPXJException("Row before table or field names in " + fileName);
						Dictionary<string, string> row = new Dictionary<string, string>();
						for (int i = 0; i < fields.Length; i++) row[fields[i]] = i + 1 < parts.Length ? parts[i + 1] : "";
						current.Add(row);
						break;
				}
			}
			return tables;
		}
	}
}
