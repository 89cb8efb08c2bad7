// Stand-in for the program's setup file, served by the update server stand-in. When launched it
// records that it ran in the file named by SETUP_LOG, or prints it.
class Setup
{
    static void Main(string[] args)
    {
        string line = "setup ran";
        string log = System.Environment.GetEnvironmentVariable("SETUP_LOG");
        if (string.IsNullOrEmpty(log)) System.Console.WriteLine(line);
        else System.IO.File.AppendAllText(log, line + "\n");
    }
}
