// A plain stand-in for an LU-series paperless recorder, not the device. It holds one register bank
// per device and answers from it what the program's DevLU asks (layouts read from DevLU.vb,
// PollingForm.vb, newChanPara.Write.vb, ThreadMgr.vb, UpLoadForm.vb); values are a slow sine per channel.
using System;
using System.Collections.Generic;
using System.Text;

namespace DeviceStandIn
{
    public class Device
    {
        // model -> { wire code (handshake byte 5), channels, 1 = new (24-register head) layout }
        static readonly Dictionary<string, int[]> Models = new Dictionary<string, int[]>(StringComparer.OrdinalIgnoreCase)
        {
            { "LU1000", new[] { 1, 4, 0 } }, { "LU2100", new[] { 3, 16, 0 } }, { "LU3000", new[] { 5, 16, 0 } },
            { "LU5000", new[] { 7, 32, 0 } }, { "LU3200", new[] { 10, 16, 1 } }, { "LU5200", new[] { 11, 64, 1 } },
            { "LU2200", new[] { 12, 16, 1 } }, { "LU2100V2", new[] { 13, 16, 1 } }, { "LU3000V2", new[] { 14, 16, 1 } },
            { "LU5000V2", new[] { 15, 64, 1 } }, { "LU1200", new[] { 16, 16, 1 } }, { "LU1300", new[] { 17, 32, 1 } },
        };
        static readonly DateTime Epoch2000 = new DateTime(2000, 1, 1), Epoch1970 = new DateTime(1970, 1, 1);
        public const int Clock = 0x10, Alarms = 0x60, Values = 0x2000, HisParam = 0xFED0;

        public readonly byte Unit;
        public readonly string Model;
        public readonly int Code, Channels;
        public readonly bool IsNew;
        public readonly ushort[] Regs = new ushort[65536];
        public TimeSpan ClockOffset;
        public DateTime Now { get { return DateTime.Now + ClockOffset; } }

        // Register addresses of a channel's parameters.
        public int OldRecord(int ch) { return 0x300 + 32 * ch; }       // old models, 26 registers used
        public int OldName(int ch) { return 0x1000 + 5 * ch; }         // old models, 10 bytes of text
        public int Head(int ch) { return 0x300 + 24 * ch; }            // new models, 24 registers
        public int PairBlock(int ch) { return (Channels == 64 ? 2307 : 1155) + 78 * (ch / 2); } // new, 47 read
        // New models: alarm k (A1..A4) of a channel pair at AlarmDef+5k, as ChanPara3200Frm shows it: +0 source
        // (0 the pair's first channel, 1 its second), +1 mode (0 off, 1 high, 2 low), +2 output, +3 limit, +4 Hy.
        public int AlarmDef(int ch) { return PairBlock(ch); }

        /// <summary>spec "unit:model[:64]", e.g. "1:LU3000", "2:LU5200", "3:LU5000:64".</summary>
        public Device(string spec)
        {
            string[] p = spec.Split(':');
            int[] m;
            if (p.Length < 2 || !Models.TryGetValue(p[1], out m)) throw new ArgumentException("unknown device spec " + spec);
            Unit = byte.Parse(p[0]); Model = p[1].ToUpperInvariant(); Code = m[0]; IsNew = m[2] == 1;
            Channels = p.Length > 2 && p[2] == "64" && Model == "LU5000" ? 64 : m[1];
            Regs[0] = (1 << 8) | 3;                                   // company 1, byte 4 = 3
            Regs[1] = (ushort)(Code << 8);
            for (int s = 0; s < Channels / 2; s++)                    // one LU901 (01) a channel pair, from byte 18 back
            {
                int b = 18 - s / 4, r = 2 + (b - 7) / 2;
                Regs[r] |= (ushort)((1 << (s % 4 * 2)) << ((b - 7) % 2 == 0 ? 8 : 0));
            }
            for (int ch = 0; ch < Channels; ch++)
            {
                int unit = ch % 2;                                    // 0 = degC, 1 = %
                string name = "CH" + (ch + 1).ToString("00");
                if (IsNew)
                {
                    int a = AlarmDef(ch), pb = PairBlock(ch);
                    Regs[pb + 20] = Regs[pb + 28] = 15;               // signal type of the even / odd channel
                    int k = 10 * unit;                                // first channel A1, A2; second A3, A4
                    Regs[a + k] = Regs[a + k + 5] = (ushort)unit;
                    Regs[a + k + 1] = 1; Regs[a + k + 3] = 900;       // high at 90.0
                    Regs[a + k + 6] = 2; Regs[a + k + 8] = 100;       // low at 10.0
                }
                else
                {
                    int r = OldRecord(ch);
                    ushort[] rec = { 15 << 8 | 4, (ushort)(unit << 8 | 2), 0, 1000, 500, 0, 0, 0, 0, 5, 40, 200, 500, 100, 900,
                        0, 0, 0, (ushort)(Model == "LU5000" ? 100 : 1000), 0, 6 << 8, 0, 1 << 8 | 1, 0, 0, 0 };
                    Array.Copy(rec, 0, Regs, r, rec.Length);
                    byte[] nb = Encoding.ASCII.GetBytes(name.PadRight(10, '\0'));
                    for (int i = 0; i < 5; i++) Regs[OldName(ch) + i] = (ushort)(nb[2 * i] << 8 | nb[2 * i + 1]);
                }
                int q = 0x2300 + ch / 2 * 4;                         // LU50 temp/press/freq/density
                Regs[q] = 25; Regs[q + 1] = 101; Regs[q + 2] = 50; Regs[q + 3] = 1000;
            }
            if (IsNew)                                                // heads last: LU1300's heads overlap its pair blocks
                for (int ch = 0; ch < Channels; ch++)
                {
                    int h = Head(ch);
                    Regs[h] = 0x0101;
                    string name = ("CH" + (ch + 1).ToString("00")).PadRight(10, '\0'), unitText = (ch % 2 == 0 ? "℃" : "%").PadRight(5, '\0');
                    for (int i = 0; i < 10; i++) Regs[h + 1 + i] = name[i];
                    Regs[h + 11] = 4 << 8; Regs[h + 12] = 15 << 8; Regs[h + 13] = 2; Regs[h + 14] = (ushort)(ch % 2 << 8);
                    for (int i = 0; i < 5; i++) Regs[h + 15 + i] = unitText[i];
                    Regs[h + 20] = 1 << 8; Regs[h + 21] = 1000; Regs[h + 22] = 0;
                }
        }

        int Dp(int ch) { return Math.Min(4, IsNew ? Regs[Head(ch) + 20] >> 8 : Regs[OldRecord(ch) + 22] & 0xFF); }
        double Sc(int ch) { return Math.Pow(10, Dp(ch)); }
        double Raw(int addr, int ch) { return (short)Regs[addr] / Sc(ch); }

        /// <summary>The channel's value at device time t: a slow sine between 20% and 80% of its range.</summary>
        public double Value(int ch, DateTime t)
        {
            lock (Regs)
            {
                double lo = IsNew ? Raw(Head(ch) + 22, ch) : Raw(OldRecord(ch) + 2, ch);
                double hi = IsNew ? Raw(Head(ch) + 21, ch) : Raw(OldRecord(ch) + 3, ch);
                if (hi <= lo) { lo = 0; hi = 100; }
                double s = (t - Epoch2000).TotalSeconds;
                return Math.Round(lo + (hi - lo) * (0.5 + 0.3 * Math.Sin(2 * Math.PI * s / 600 + ch * 0.8)), 3);
            }
        }

        /// <summary>Alarm byte of a channel for value v. Old: bit1 high, bit2 low, bit3 deviation, each
        /// when enabled in the alarm-type byte (record reg 20 high). New: bit k when alarm k trips.</summary>
        public byte AlarmByte(int ch, double v)
        {
            lock (Regs)
            {
                int b = 0;
                if (IsNew)
                    for (int k = 0; k < 4; k++)
                    {
                        int g = AlarmDef(ch) + 5 * k, type = Regs[g + 1]; double lim = Raw(g + 3, ch);
                        if (Regs[g] == ch % 2 && (type == 1 && v > lim || type == 2 && v < lim)) b |= 1 << k;
                    }
                else
                {
                    int r = OldRecord(ch), type = Regs[r + 20] >> 8;
                    if ((type & 2) != 0 && v > Raw(r + 14, ch)) b |= 2;
                    if ((type & 4) != 0 && v < Raw(r + 13, ch)) b |= 4;
                    if ((type & 8) != 0 && Math.Abs(v - Raw(r + 4, ch)) > Raw(r + 12, ch)) b |= 8;
                }
                return (byte)b;
            }
        }

        static int Bcd(int v) { return v / 10 * 16 + v % 10; }
        static int Dec(int b) { return (b >> 4) * 10 + (b & 15); }

        /// <summary>One register as a read at device time t sees it: clock, alarms and values are worked
        /// out, the rest comes from the bank.</summary>
        public ushort Read(int addr, DateTime t)
        {
            lock (Regs)
            {
                if (addr >= Clock && addr < Clock + 3)
                {
                    int[] f = { t.Year % 100, t.Month, t.Day, t.Hour, t.Minute, t.Second };
                    int i = (addr - Clock) * 2;
                    return (ushort)(Bcd(f[i]) << 8 | Bcd(f[i + 1]));
                }
                if (addr >= Alarms && addr < Alarms + (Channels + 1) / 2)
                {
                    int ch = (addr - Alarms) * 2;
                    return (ushort)(AlarmByte(ch, Value(ch, t)) << 8 | (ch + 1 < Channels ? AlarmByte(ch + 1, Value(ch + 1, t)) : 0));
                }
                if (addr >= Values && addr < Values + 2 * Channels)
                {
                    byte[] f = BitConverter.GetBytes((float)Value((addr - Values) / 2, t));   // little-endian
                    return (addr - Values) % 2 == 0 ? (ushort)(f[3] << 8 | f[2]) : (ushort)(f[1] << 8 | f[0]);
                }
                return Regs[addr];
            }
        }
        public ushort Read(int addr) { return Read(addr, Now); }

        /// <summary>Writes registers into the bank; a write that touches 0x10-0x12 sets the clock.</summary>
        public void Write(int addr, params ushort[] vals)
        {
            lock (Regs)
            {
                bool clock = addr < Clock + 3 && addr + vals.Length > Clock;
                if (clock) { DateTime n = Now; for (int i = 0; i < 3; i++) Regs[Clock + i] = Read(Clock + i, n); }
                // Old models: the low byte of a channel record's first register is the board fitted; a write keeps it.
                for (int i = 0; i < vals.Length; i++)
                    if (!IsNew && addr + i >= 0x300 && addr + i < OldRecord(Channels) && (addr + i) % 32 == 0)
                        vals[i] = (ushort)(vals[i] & 0xFF00 | Regs[addr + i] & 0xFF);
                Array.Copy(vals, 0, Regs, addr, vals.Length);
                if (!clock) return;
                try
                {
                    DateTime set = new DateTime(2000 + Dec(Regs[Clock] >> 8), Dec(Regs[Clock] & 0xFF), Dec(Regs[Clock + 1] >> 8),
                        Dec(Regs[Clock + 1] & 0xFF), Dec(Regs[Clock + 2] >> 8), Dec(Regs[Clock + 2] & 0xFF));
                    ClockOffset = set - DateTime.Now;
                }
                catch (ArgumentException) { }
            }
        }

        /// <summary>Reply data of a history upload (function 0x14), after address and function code.
        /// LU5000: 30 nine-byte records (time since 1970 and float, little-endian) from byte 6. Others:
        /// blocks of 252 raw samples aligned to 252 record intervals; group 1 holds count, interval, BCD
        /// block time and samples 0-59, group g > 1 samples 60+64(g-2) on, 64 of them, low byte first.</summary>
        public byte[] History(int group, int ch, DateTime t)
        {
            lock (Regs)
            {
                byte[] r;
                if (Model == "LU5000")
                {
                    r = new byte[6 + 270];
                    for (int i = 0; i < 30; i++)
                    {
                        DateTime ti = t.AddSeconds(i);
                        BitConverter.GetBytes((uint)(ti - Epoch1970).TotalSeconds).CopyTo(r, 6 + 9 * i);
                        BitConverter.GetBytes((float)Value(ch, ti)).CopyTo(r, 10 + 9 * i);
                    }
                }
                else
                {
                    int intl = Math.Max(1, Math.Min(255, IsNew ? Regs[Head(ch) + 13] : Regs[OldRecord(ch) + 1] & 0xFF));
                    double blockLen = 252.0 * intl;
                    DateTime start = Epoch2000.AddSeconds(Math.Floor((t - Epoch2000).TotalSeconds / blockLen) * blockLen);
                    // After an outage request written at HisParam (channel, time as bytes, interval, count),
                    // that channel's samples for that time start there, at the interval asked.
                    if (Regs[HisParam] == ch && Regs[HisParam + 1] == ((t.Year - 2000) << 8 | t.Month)
                        && Regs[HisParam + 2] == (t.Day << 8 | t.Hour) && Regs[HisParam + 3] == (t.Minute << 8 | t.Second))
                    { intl = Math.Max(1, (int)Regs[HisParam + 4]); start = t; }
                    int first = group <= 1 ? 0 : 60 + 64 * (group - 2), n = group <= 1 ? 60 : 64, at = group <= 1 ? 13 : 5;
                    r = new byte[at + 2 * n];
                    if (group <= 1)
                    {
                        r[5] = 252; r[6] = (byte)intl;
                        int[] f = { start.Second, start.Minute, start.Hour, start.Day, start.Month, start.Year % 100 };
                        for (int i = 0; i < 6; i++) r[7 + i] = (byte)Bcd(f[i]);
                    }
                    for (int i = 0; i < n; i++)
                    {
                        short raw = (short)Math.Round(Value(ch, start.AddSeconds((first + i) * intl)) * Sc(ch));
                        r[at + 2 * i] = (byte)raw; r[at + 2 * i + 1] = (byte)(raw >> 8);
                    }
                }
                r[0] = Unit; r[1] = 0x14; r[2] = (byte)group; r[3] = (byte)ch;
                return r;
            }
        }
    }
}
