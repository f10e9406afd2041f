// Stand-in for the vehicle's EMS unit, which this machine lacks. It makes a pseudo-terminal, links
// its slave at the /dev/ttyUSB... name it is given (so the program's Connect dialog lists it) and
// speaks the unit's side of the serial link as the program's own code reads it:
//  - Every 500 ms a monitor frame: 31 fields, each ended by ':', then CR LF. 0 mode (im idle, dd
//    drive, cc charge, ce equalize), 1 seconds in mode, 2 cycle, 3 Ichrg/100, 4 Ibatt/10, 5-12
//    BV1-BV8/100, 13 Vpack/100, 14 Tbatt/10, 15 Tchrg/10, 16 Ah/100, 17 kWh/100, 18 SOC/10, 19 dV,
//    20 fault code, 21 Iprog/100 or estimated SOC/10 in drive, 22 Vprog/100 or Varm, 23 Iarm,
//    24 Vfld, 25 Ifld, 26 fan or speed, 27 Tmot, 28 Tcont (-58 marks idle after drive),
//    29 throttle, 30 brake or motor power/100.
//  - Commands come one character at a time with no terminator: $RVI $RDP $RSD $RER $CSD $CER $EQU
//    $RSL, $SOC + 3 characters (tenths, AAA = 100 %), $WVI + 26 fields and $WRP + 17 fields each
//    followed by a 3-digit XOR checksum of everything before it. Each answer is the echo line
//    (the 4-character tag), then: 26 fields ($RVI), 17 fields ($RDP), 29 or 17 '$' when a write's
//    checksum matches and "ERROR" when not, the log lines then END ($RSD, $RER), END ($CSD, $CER).
//    No frame goes between an echo and its reply.
// State is kept: writes change later reads, $SOC sets the SOC, $EQU starts an equalize period,
// $CSD/$CER clear the logs, mode periods and faults add log records. The first state comes from
// unit.txt (beside the exe, or the file given as second argument).
// Usage: mono EMSUnit.exe [/dev/ttyUSB-EMS] [unit.txt]. Lines on standard input: "mute" answers no
// command, "silent" also stops the frames, "on" resumes.
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Text;
using System.Threading;

static class Program
{
    [DllImport("libc", SetLastError = true)] static extern int posix_openpt(int flags);
    [DllImport("libc")] static extern int grantpt(int fd);
    [DllImport("libc")] static extern int unlockpt(int fd);
    [DllImport("libc")] static extern IntPtr ptsname(int fd);
    [DllImport("libc", SetLastError = true)] static extern int open(string path, int flags);
    [DllImport("libc")] static extern int tcgetattr(int fd, byte[] termios);
    [DllImport("libc")] static extern void cfmakeraw(byte[] termios);
    [DllImport("libc")] static extern int tcsetattr(int fd, int when, byte[] termios);
    [DllImport("libc")] static extern int tcflush(int fd, int queue);
    [DllImport("libc")] static extern int ioctl(int fd, ulong request, out int value);
    [DllImport("libc", SetLastError = true)] static extern IntPtr read(int fd, byte[] buf, IntPtr count);
    [DllImport("libc", SetLastError = true)] static extern IntPtr write(int fd, byte[] buf, IntPtr count);
    [DllImport("libc", SetLastError = true)] static extern int symlink(string target, string link);
    [DllImport("libc")] static extern int unlink(string path);

    const int O_RDWR = 2, O_NOCTTY = 0x100;
    const ulong FIONREAD = 0x541B;

    static int master, slave;
    static string link;
    static readonly object wire = new object();
    static readonly Random rnd = new Random();
    static bool mute, silent;

    // Unit state.
    static string[] vi, cal;
    static readonly List<string> summary = new List<string>(), errors = new List<string>();
    static string[] modes;
    static int[] seconds, faults;
    static int period, soc, cycle, fault, socStart;
    static double ah, kwh, speed;
    static bool equalize;
    static string mode = "im", lastActive = "cc";
    static DateTime modeStart = DateTime.Now;

    static int Main(string[] args)
    {
        link = args.Length > 0 ? args[0] : "/dev/ttyUSB-EMS";
        Load(args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "unit.txt"));

        master = posix_openpt(O_RDWR | O_NOCTTY);
        if (master < 0 || grantpt(master) != 0 || unlockpt(master) != 0)
        {
            Console.Error.WriteLine("EMSUnit: no pseudo-terminal (errno " + Marshal.GetLastWin32Error() + ")");
            return 1;
        }
        string pts = Marshal.PtrToStringAnsi(ptsname(master));
        // The unit holds the slave open, raw, so nothing is echoed or translated and a closed port
        // leaves the master readable.
        slave = open(pts, O_RDWR | O_NOCTTY);
        var t = new byte[256];
        tcgetattr(slave, t);
        cfmakeraw(t);
        tcsetattr(slave, 0, t);
        unlink(link);
        if (symlink(pts, link) != 0)
        {
            Console.Error.WriteLine("EMSUnit: cannot link " + link + " (errno " + Marshal.GetLastWin32Error() + ")");
            return 1;
        }
        Console.CancelKeyPress += (s, e) => unlink(link);
        AppDomain.CurrentDomain.ProcessExit += (s, e) => unlink(link);
        Console.WriteLine("EMSUnit: " + link + " -> " + pts);

        new Thread(Listen) { IsBackground = true }.Start();
        new Thread(() =>
        {
            string line;
            while ((line = Console.ReadLine()) != null)
            {
                line = line.Trim();
                mute = line == "mute" || line == "silent";
                silent = line == "silent";
                Console.WriteLine("EMSUnit: " + (silent ? "silent" : mute ? "mute" : "on"));
            }
        }) { IsBackground = true }.Start();

        while (true)
        {
            Thread.Sleep(500);
            // Nobody reads while the program is not connected: drop what waits, as a line would.
            int waiting;
            if (ioctl(slave, FIONREAD, out waiting) == 0 && waiting > 2048) tcflush(slave, 0);
            lock (wire)
            {
                Step();
                if (!silent) Send(Frame());
            }
        }
    }

    static void Load(string file)
    {
        foreach (string raw in File.ReadAllLines(file))
        {
            if (raw.StartsWith("#") || raw.IndexOf('=') < 0) continue;
            string key = raw.Substring(0, raw.IndexOf('=')), val = raw.Substring(raw.IndexOf('=') + 1);
            switch (key)
            {
                case "vi": vi = Fields(val); break;
                case "cal": cal = Fields(val); break;
                case "soc": soc = int.Parse(val); break;
                case "cycle": cycle = int.Parse(val); break;
                case "summary": summary.Add(val); break;
                case "error": errors.Add(val); break;
                case "faults": faults = Array.ConvertAll(val.Split(' '), int.Parse); break;
                case "modes":
                    string[] p = val.Split(' ');
                    modes = new string[p.Length / 2];
                    seconds = new int[p.Length / 2];
                    for (int i = 0; i < modes.Length; i++) { modes[i] = p[2 * i]; seconds[i] = int.Parse(p[2 * i + 1]); }
                    break;
            }
        }
        mode = modes[0];
        socStart = soc;
    }

    static string[] Fields(string record)
    {
        var f = new List<string>(record.Split(':'));
        if (f[f.Count - 1] == "") f.RemoveAt(f.Count - 1);
        return f.ToArray();
    }

    static int Secs() { return (int)(DateTime.Now - modeStart).TotalSeconds; }

    // The current drawn while driving, in amps.
    static double DriveAmps() { return 60 + 40 * Math.Sin(Secs() / 5.0); }

    // Moves the schedule on and integrates currents, SOC and counters.
    static void Step()
    {
        int limit = equalize ? 60 : seconds[period % seconds.Length];
        if (Secs() >= limit)
        {
            if (mode != "im")
                summary.Add(cycle + ":" + mode + ":" + Secs() + ":" + (int)(ah * 100) + ":" + (int)(kwh * 100) + ":" + socStart + ":" + soc + ":");
            if (mode == "dd" || mode == "cc" || mode == "ce") lastActive = mode;
            if (equalize) equalize = false; else period++;
            mode = modes[period % modes.Length];
            if (mode == "cc") cycle++;
            modeStart = DateTime.Now;
            int f = faults[period % faults.Length];
            if (f != 0 && f != fault) errors.Add(cycle + ":" + mode + ":" + Secs() + ":" + f + ":");
            fault = f;
            ah = kwh = 0;
            socStart = soc;
        }
        double amps = mode == "dd" ? DriveAmps() : mode == "cc" ? 18 : mode == "ce" ? 4 : 0;
        ah += amps / 7200;
        kwh += amps * 96 / 7200000;
        if (mode == "dd" && rnd.Next(4) == 0) soc = Math.Max(0, soc - 1);
        if ((mode == "cc" || mode == "ce") && rnd.Next(3) == 0) soc = Math.Min(1000, soc + 1);
        speed = mode == "dd" ? 250 + 150 * Math.Sin(Secs() / 9.0) : 0;
    }

    static string Frame()
    {
        bool drive = mode == "dd", charge = mode == "cc" || mode == "ce";
        int ichrg = mode == "cc" ? 1800 + rnd.Next(-20, 20) : mode == "ce" ? 400 : 0;
        int ibatt = drive ? -(int)(DriveAmps() * 10) : ichrg / 10;
        var bv = new int[8];
        for (int i = 0; i < 8; i++)
            bv[i] = 1190 + soc * 15 / 100 + (charge ? 90 : drive ? -35 : 0) + (i * 7) % 11 + rnd.Next(3);
        int vpack = 0, min = int.MaxValue, max = 0;
        foreach (int v in bv) { vpack += v; min = Math.Min(min, v); max = Math.Max(max, v); }
        var f = new List<object> { mode, Secs(), cycle, ichrg, ibatt };
        foreach (int v in bv) f.Add(v);
        f.AddRange(new object[] { vpack, 252 + Secs() % 20, charge ? 318 : 0, (int)(ah * 100), (int)(kwh * 100), soc, max - min, fault });
        if (drive || (mode == "im" && lastActive == "dd"))
            f.AddRange(new object[] { soc - 12, drive ? vpack / 100 - 3 : 0, drive ? -ibatt / 10 : 0, drive ? 48 : 0, drive ? 3 : 0, (int)speed, drive ? 41 : 30, mode == "im" ? -58 : 37, drive ? (int)(speed / 8) : 0, drive ? (int)(-ibatt * vpack / 100000) : 0 });
        else
            f.AddRange(new object[] { ichrg, charge ? vpack + 40 : 0, 0, 0, 0, charge ? 1 : 0, 28, 27, 0, 0 });
        var sb = new StringBuilder();
        foreach (object o in f) sb.Append(o).Append(':');
        return sb.ToString();
    }

    static void Send(params string[] lines)
    {
        var b = Encoding.ASCII.GetBytes(string.Join("", Array.ConvertAll(lines, l => l + "\r\n")));
        write(master, b, (IntPtr)b.Length);
    }

    // Collects the command arriving one character at a time; a pause of 2 s drops a partial one.
    static void Listen()
    {
        var cmd = new StringBuilder();
        var buf = new byte[256];
        DateTime last = DateTime.Now;
        while (true)
        {
            long n = (long)read(master, buf, (IntPtr)buf.Length);
            if (n <= 0) { Thread.Sleep(100); continue; }
            if ((DateTime.Now - last).TotalSeconds > 2) cmd.Clear();
            last = DateTime.Now;
            for (int i = 0; i < n; i++)
            {
                char c = (char)buf[i];
                if (cmd.Length == 0 && c != '$') continue;
                cmd.Append(c);
                string s = cmd.ToString(), tag = s.Length >= 4 ? s.Substring(0, 4) : "";
                int colons = s.Split(':').Length - 1;
                bool done =
                    tag == "$SOC" ? s.Length == 7 :
                    tag == "$WVI" ? colons == 26 && s.Length == s.LastIndexOf(':') + 4 :
                    tag == "$WRP" ? colons == 17 && s.Length == s.LastIndexOf(':') + 4 :
                    s.Length == 4;
                if (!done) continue;
                cmd.Clear();
                Console.WriteLine("EMSUnit: received " + s);
                if (!mute) lock (wire) Answer(s, tag);
            }
        }
    }

    static void Answer(string s, string tag)
    {
        switch (tag)
        {
            case "$RVI": Send(tag, string.Join(":", vi) + ":"); break;
            case "$RDP": Send(tag, string.Join(":", cal) + ":"); break;
            case "$WVI":
            case "$WRP":
                string body = s.Substring(0, s.Length - 3);
                int x = 0;
                foreach (char c in body) x ^= c;
                bool ok = x.ToString("000") == s.Substring(s.Length - 3);
                if (ok && tag == "$WVI") vi = Fields(body.Substring(4));
                if (ok && tag == "$WRP") cal = Fields(body.Substring(4));
                Send(tag, ok ? new string('$', tag == "$WVI" ? 29 : 17) : "ERROR");
                break;
            case "$RSD":
            case "$RER":
                var lines = new List<string> { tag };
                lines.AddRange(tag == "$RSD" ? summary : errors);
                lines.Add("END");
                Send(lines.ToArray());
                break;
            case "$CSD": summary.Clear(); Send(tag, "END"); break;
            case "$CER": errors.Clear(); Send(tag, "END"); break;
            case "$SOC":
                string v = s.Substring(4);
                int tenths;
                if (v == "AAA") soc = 1000; else if (int.TryParse(v, out tenths)) soc = tenths;
                Send(tag);
                break;
            case "$EQU": equalize = true; mode = "ce"; modeStart = DateTime.Now; Send(tag); break;
            case "$RSL": Console.WriteLine("EMSUnit: service light reset"); Send(tag); break;
        }
    }
}
