// STAND-IN for the Windows file manager (explorer), which the calls list starts with
// "/select, <file>" after a PDF export to show the file. There is no file manager here: it writes
// the file it was asked to show to explorer.log beside itself and ends.

public static class Program
{
    public static int Main(string[] args)
    {
        return Caminho.Anota("explorer.log", "mostrar", string.Join(" ", args).Replace("/select,", ""));
    }
}
