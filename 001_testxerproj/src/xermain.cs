/*
 * Starts the application by running Form1, whose Load handler calls convertfiles. The conversion
 * reads an input path, an output path, a file type and a project ID from per-user VB settings. It
 * then reads the project with MPXJ and writes it as MSPDI XML. Type "xer" uses the Primavera XER
 * reader with extra activity field mappings; any other value uses the universal reader. On success
 * it stores a done flag of "1" and ends the application; on failure it shows the error description
 * in a message box.
 */
using System;
using System.ComponentModel;
using System.Globalization;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using net.sf.mpxj.reader;
using net.sf.mpxj.primavera;
using net.sf.mpxj.writer;
using net.sf.mpxj.mspdi;
using net.sf.mpxj;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace testxerproj
{
	[global::Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute()]
	internal sealed class xermain
	{
		public static void Main(string[] args)
		{
			Application.Run(new Form1());
		}

		[MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
		public static void convertfiles()
		{
			string fin = "";
			string fout = "";
			string filetype = "";
			int id = 0;
			_ = CultureInfo.CurrentCulture;
			// Sets en-US on the current thread so the reader and writer parse and format dates and
			// numbers in that culture.
			CultureInfo.CurrentCulture = new CultureInfo("en-US");
			try
			{
				fin = Interaction.GetSetting("milestones", "cyvovex", "FileConverterIn", "");
				fout = Interaction.GetSetting("milestones", "cyvovex", "FileConverterOut", "");
				filetype = Interaction.GetSetting("milestones", "cyvovex", "FileConverterInFileType", "");
				// An empty or non-numeric ID makes ToInteger throw; the catch below then leaves id
				// at 0 while fin, fout and filetype keep the values already read.
				id = Conversions.ToInteger(Interaction.GetSetting("milestones", "cyvovex", "FileConverterInXERProjID", ""));
			}
			catch (Exception settingsError)
			{
                ProjectData.SetProjectError(settingsError);
                Exception ex = settingsError;
				ProjectData.ClearProjectError();
            }
			try
			{
				// A binary (case-sensitive) comparison: only lowercase "xer" takes this branch, so
				// "XER" goes to the universal reader.
				if (Operators.CompareString(filetype, "xer", false) == 0)
				{
					PrimaveraXERFileReader var_prim = new PrimaveraXERFileReader();
					// With id 0 no project ID is set, and the reader's own project selection
					// applies.
					if (id != 0)
					{
						var_prim.setProjectID(id);
					}
					_ = var_prim.getResourceFieldMap();
					_ = var_prim.getWbsFieldMap();
					_ = var_prim.getAssignmentFieldMap();
					java.util.Map map = var_prim.getActivityFieldMap();
					// TEXT1 through TEXT5 are cleared and then mapped to the XER activity columns
					// task_code, task_type, status_code, proj_id and rsrc_id. Baseline start and
					// finish are mapped to target dates.
					_ = map.remove(TaskField.TEXT1);
					_ = map.remove(TaskField.TEXT2);
					_ = map.remove(TaskField.TEXT3);
					_ = map.remove(TaskField.TEXT4);
					_ = map.remove(TaskField.TEXT5);
					_ = map.put(TaskField.TEXT1, "task_code");
					_ = map.put(TaskField.TEXT2, "task_type");
					_ = map.put(TaskField.TEXT3, "status_code");
					_ = map.put(TaskField.TEXT4, "proj_id");
					_ = map.put(TaskField.TEXT5, "rsrc_id");
					_ = map.put(TaskField.BASELINE_START, "target_start_date");
					_ = map.put(TaskField.BASELINE_FINISH, "target_end_date");
					// The read comes after the map edits so that the custom mappings apply to this
					// file.
					ProjectFile project = var_prim.read(fin);
					MSPDIWriter var_mspdi = new MSPDIWriter();
					var_mspdi.write(project, fout);
				}
				else
				{
					ProjectFile project = new UniversalProjectReader().read(fin);
					MSPDIWriter var_mspdi = new MSPDIWriter();
					var_mspdi.write(project, fout);
				}
				// Reached only after the write returns without throwing.
				Interaction.SaveSetting("milestones", "cyvovex", "FileConverterDone", "1");
				ProjectData.EndApp();
			}
			catch (Exception convertError)
			{
                ProjectData.SetProjectError(convertError);
                Exception ex = convertError;
				// Err().Description holds the message of the exception recorded by
				// SetProjectError.
				_ = Interaction.MsgBox(Information.Err().Description);
				ProjectData.ClearProjectError();
			}
		}

		public static void query(string filename, string filenameout)
		{
			ProjectReader var_reader = ProjectReaderUtility.getProjectReader(filename);
			ProjectFile proj = var_reader.read(filename);
		}
	}
}
