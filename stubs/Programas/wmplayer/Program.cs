// STAND-IN for the Windows player (wmplayer.exe), which the calls list starts with a recording
// when the "Windows player" option is on. There is no sound here: it writes the file it was given
// to wmplayer.log beside itself and ends.

public static class Program
{
    public static int Main(string[] args)
    {
        return Caminho.Anota("wmplayer.log", "tocar", string.Join(" ", args));
    }
}
