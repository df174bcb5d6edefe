namespace Random_Desktop.My
{
    // What Visual Basic's My.Computer gives: the computer's file system and registry.
    internal static class MyProject
    {
        internal static readonly Microsoft.VisualBasic.Devices.Computer Computer = new Microsoft.VisualBasic.Devices.Computer();
    }
}
