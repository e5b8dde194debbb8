// Stand-in for MPXJ (net.sf.mpxj, used through IKVM), which no registry here serves.
// Only what 001_testxerproj calls: the project, its tasks and the task fields that the XER
// activity field map can name.
using System;
using System.Collections.Generic;
using System.Linq;

namespace java.util
{
	public class Map
	{
		private readonly Dictionary<object, object> entries = new Dictionary<object, object>();

		public object put(object key, object value)
		{
			entries.TryGetValue(key, out object old);
			entries[key] = value;
			return old;
		}

		public object remove(object key)
		{
			if (!entries.TryGetValue(key, out object old)) return null;
			entries.Remove(key);
			return old;
		}

		internal IEnumerable<KeyValuePair<object, object>> Entries => entries;
	}
}

namespace net.sf.mpxj
{
	public sealed class TaskField
	{
		public static readonly TaskField TEXT1 = new TaskField("Text1");
		public static readonly TaskField TEXT2 = new TaskField("Text2");
		public static readonly TaskField TEXT3 = new TaskField("Text3");
		public static readonly TaskField TEXT4 = new TaskField("Text4");
		public static readonly TaskField TEXT5 = new TaskField("Text5");
		public static readonly TaskField BASELINE_START = new TaskField("BaselineStart");
		public static readonly TaskField BASELINE_FINISH = new TaskField("BaselineFinish");
		internal static readonly TaskField[] Texts = { TEXT1, TEXT2, TEXT3, TEXT4, TEXT5 };

		internal readonly string Name;
		private TaskField(string name) { Name = name; }
		public override string ToString() => Name;
	}

	public class MPXJException : Exception
	{
		public MPXJException(string message) : base(message) { }
	}

	public class Task
	{
		public int UniqueID, ID, OutlineLevel;
		public string Name = "", WBS = "";
		public DateTime? Start, Finish, BaselineStart, BaselineFinish;
		public double DurationHours, PercentComplete;
		public bool Summary, Milestone;
		public readonly string[] Text = new string[5];

		internal void Set(TaskField field, string value)
		{
			int text = Array.IndexOf(TaskField.Texts, field);
			if (text >= 0) Text[text] = value;
			else if (field == TaskField.BASELINE_START) BaselineStart = Dates.Parse(value);
			else if (field == TaskField.BASELINE_FINISH) BaselineFinish = Dates.Parse(value);
		}
	}

	public class ProjectFile
	{
		public string Name = "";
		public DateTime? Start, Finish;
		public readonly List<Task> Tasks = new List<Task>();

		internal void Finished()
		{
			// Tasks without a unique id of their own (the WBS summaries) take the next free ones.
			int next = Tasks.Count == 0 ? 0 : Tasks.Max(t => t.UniqueID);
			for (int i = 0; i < Tasks.Count; i++)
			{
				Tasks[i].ID = i + 1;
				if (Tasks[i].UniqueID == 0) Tasks[i].UniqueID = ++next;
			}
			foreach (Task t in Tasks)
			{
				if (Start == null || t.Start < Start) Start = t.Start ?? Start;
				if (Finish == null || t.Finish > Finish) Finish = t.Finish ?? Finish;
			}
		}
	}

	internal static class Dates
	{
		private static readonly string[] Formats = { "yyyy-MM-dd HH:mm", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm" };

		internal static DateTime? Parse(string value)
		{
			if (string.IsNullOrWhiteSpace(value)) return null;
			if (DateTime.TryParseExact(value.Trim(), Formats, System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, out DateTime d)) return d;
			return null;
		}
	}
}

namespace net.sf.mpxj.reader
{
	public interface ProjectReader
	{
		ProjectFile read(string fileName);
	}
}

namespace net.sf.mpxj.writer
{
	public interface ProjectWriter
	{
		void write(ProjectFile project, string fileName);
	}
}
