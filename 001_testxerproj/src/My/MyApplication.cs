namespace testxerproj.My
{
    // The application and computer objects that MyProject hands out; the program starts from xermain.Main.
    internal class MyApplication : global::Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
    {
    }

    internal class MyComputer : global::Microsoft.VisualBasic.Devices.Computer
    {
    }
}
