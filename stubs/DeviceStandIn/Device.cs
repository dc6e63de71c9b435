// Stand-in for the genset controller that the program talks to: its side of the frame protocol
// AA LEN DEST SRC CODE DATA[LEN] CS (CS the low byte of the sum of the bytes before it).
using System;
using System.Collections.Generic;
using System.IO;
using System.Text;

namespace DeviceStandIn
{
    /// <summary>
    /// Answers memory reads (0x35) from its program image (parts 0x10-0x16) and EEPROM (0xFF00-0xFF03), stores
    /// memory writes (0x33) and acknowledges them (0x34), takes the mode (0x2A), reset (0x37), flash download mode
    /// (0x39: parts from 0x20 go into the flash buffer at part x 64, as in the .bin file, acknowledged with SRC 0xFF)
    /// and background start (0x3B). Sends the live values 0x1F-0x22 in the layout described above frmMain.handleMessage.
    /// What is written is kept in the state file (image and EEPROM) and in the state file + ".flash".
    /// </summary>
    public class Device
    {
        const byte Address = 0x01, Host = 0xFD;
        readonly byte[] image = new byte[7 * 64], eeprom = new byte[4 * 64], flash = new byte[512 * 64], frame = new byte[72];
        readonly Action<byte[]> send;
        readonly string file;
        readonly DateTime start = DateTime.Now;
        int count;
        byte mode = 0x10;
        bool flashMode;
        /// <summary>Raised when the device calls: alarm byte 4 bit 4 (the internal alarm "Emergency stop").</summary>
        public bool EmergencyStop;

        public Device(string file, Action<byte[]> send)
        {
            this.file = file;
            this.send = send;
            if (file != null && File.Exists(file))
            {
                byte[] saved = File.ReadAllBytes(file);
                Array.Copy(saved, image, image.Length);
                Array.Copy(saved, image.Length, eeprom, 0, eeprom.Length);
                return;
            }
            // Plain defaults: relays 0-23 keep their own functions, inputs 1-8 the alarm texts 1-8, no phone numbers,
            // an empty alarm journal, today's date.
            for (int i = 0; i < 24; i++) image[i] = (byte)i;
            for (int i = 0; i < 8; i++) image[64 + 2 * i] = (byte)(i + 1);
            Encoding.ASCII.GetBytes("ZALNOLIA-0001".PadRight(20)).CopyTo(image, 192);
            for (int i = 256; i < 288; i++) image[i] = 0xFF;
            for (int i = 96; i < 256; i++) eeprom[i] = 0xFF;
            eeprom[54] = (byte)(start.Year - 2000);
            eeprom[55] = (byte)start.Month;
            eeprom[56] = (byte)start.Day;
        }

        /// <summary>Takes one byte from the line; a whole frame with a right checksum sent to FF is carried out.</summary>
        public void Take(byte b)
        {
            lock (this)
            {
                if (count == 0 && b != 0xAA || count == 1 && b > 66)
                {
                    count = 0;
                    return;
                }
                frame[count++] = b;
                if (count < 6 || count < 6 + frame[1]) return;
                count = 0;
                if (b == Sum(frame, 5 + frame[1]) && frame[2] == 0xFF) Handle(frame[4], frame[1]);
            }
        }

        void Handle(byte code, int len)
        {
            int part = frame[5] | frame[6] << 8, offset;
            byte[] memory = Locate(part, out offset);
            switch (code)
            {
                case 0x35:
                    if (memory == null) break;
                    var data = new byte[66];
                    data[0] = frame[5];
                    data[1] = frame[6];
                    Array.Copy(memory, offset, data, 2, 64);
                    Send(0x36, Address, data);
                    break;
                case 0x33:
                    if (memory == null || len != 66) break;
                    Array.Copy(frame, 7, memory, offset, 64);
                    if (file != null)
                    {
                        var state = new byte[image.Length + eeprom.Length];
                        image.CopyTo(state, 0);
                        eeprom.CopyTo(state, image.Length);
                        File.WriteAllBytes(file, state);
                        if (memory == flash) File.WriteAllBytes(file + ".flash", flash);
                    }
                    Send(0x34, flashMode ? (byte)0xFF : Address, new[] { frame[5], frame[6] });
                    break;
                case 0x2A:
                    mode = frame[5];
                    break;
                case 0x37:
                case 0x3B:
                    flashMode = false;
                    break;
                case 0x39:
                    flashMode = true;
                    break;
            }
            Console.WriteLine("{0:HH:mm:ss} {1:X2} part {2:X4} mode {3:X2}{4}", DateTime.Now, code, part, mode, flashMode ? " flash" : "");
        }

        byte[] Locate(int part, out int offset)
        {
            offset = part >= 0xFF00 ? (part - 0xFF00) * 64 : part < 0x20 ? (part - 0x10) * 64 : part * 64;
            return part >= 0xFF00 && part < 0xFF04 ? eeprom : part >= 0x10 && part < 0x17 ? image
                : flashMode && part >= 0x20 && part < 512 ? flash : null;
        }

        /// <summary>
        /// Sends the four live-value frames (not in flash download mode). Values follow a slow sine; the fuel runs
        /// down in 5 minutes and back, raising the low fuel warning below 20 % and the alarm below 5 %; in Off the
        /// engine stands.
        /// </summary>
        public void SendLiveValues()
        {
            lock (this)
            {
                if (flashMode) return;
                double t = (DateTime.Now - start).TotalSeconds, s = Math.Sin(t / 10), run = mode == 0x20 ? 0 : 1;
                double fuel = 100 - t / 3 % 100, amps = run * (100 + 40 * s), kw = amps * 0.23 * 0.9;
                byte warning = (byte)(fuel < 20 ? 1 : 0), alarm = (byte)(fuel < 5 ? 1 : 0);
                var f = new List<byte>();
                Words(f, 230 * run + 3 * s, 231 * run + 3 * s, 229 * run + 3 * s, 400 * run + 5 * s, 401 * run + 5 * s, 399 * run + 5 * s,
                    amps, amps + 5, amps - 5, run * (500 + 3 * s), t * 6 % 360, 30 + 10 * s, run * (1500 + 10 * s), 272 + 3 * s,
                    20 + run * (60 + 10 * s), run * (40 + 5 * s), 20 + run * (70 + 10 * s), fuel);
                f.AddRange(new[] { (byte)(mode >> 4 | (run > 0 ? 0x10 : 0)), (byte)(warning | alarm << 1), (byte)run, (byte)0, mode,
                    (byte)0, (byte)0, (byte)0, (byte)(alarm | (EmergencyStop ? 0x10 : 0)), (byte)0, (byte)0, (byte)0, (byte)0, (byte)0, (byte)0, (byte)0, warning, warning, (byte)0 });
                DateTime now = DateTime.Now;
                f.AddRange(new[] { (byte)now.Day, (byte)now.Month, (byte)(now.Year - 2000), (byte)now.Hour, (byte)now.Minute, (byte)now.Second });
                Send(0x1F, Address, f.ToArray());
                f.Clear();
                Words(f, 230 + 3 * s, 232 + 3 * s, 228 + 3 * s, 400 + 5 * s, 402 + 5 * s, 398 + 5 * s, 50 + 20 * s, 55 + 20 * s, 45 + 20 * s, 500 + 2 * s);
                Send(0x20, Address, f.ToArray());
                f.Clear();
                Power(f, kw, kw * 1.1, kw * 0.45, run * 90);
                Doubles(f, 12345 + t / 10, 13700 + t / 9, 5600 + t / 20);
                Words(f, run * (60 + 20 * s), run * (25 + 10 * s), 50 + 20 * s, 50 - 20 * s, 120, 118, 64);
                Doubles(f, 1234 + t / 3600);
                Words(f, 250, 90);
                Send(0x21, Address, f.ToArray());
                f.Clear();
                Power(f, 11 + 4 * s, 12 + 4 * s, 5 + 2 * s, 92 + 3 * s);
                Send(0x22, Address, f.ToArray());
            }
        }

        /// <summary>Per phase kW, kVA, kVAr, cos phi (x100) and their three-phase totals.</summary>
        static void Power(List<byte> f, double kw, double kva, double kvar, double cos)
        {
            Words(f, kw, kw + 1, kw - 1, kva, kva + 1, kva - 1, kvar, kvar, kvar, cos, cos, cos, 3 * kw, 3 * kva, 3 * kvar, cos);
        }

        static void Words(List<byte> f, params double[] values)
        {
            foreach (double v in values)
            {
                short w = (short)Math.Round(v);
                f.Add((byte)w);
                f.Add((byte)(w >> 8));
            }
        }

        static void Doubles(List<byte> f, params double[] values)
        {
            foreach (double v in values) f.AddRange(BitConverter.GetBytes((int)v));
        }

        void Send(byte code, byte src, byte[] data)
        {
            var f = new byte[6 + 66];
            int len = code == 0x34 ? 2 : 66;
            f[0] = 0xAA;
            f[1] = (byte)len;
            f[2] = Host;
            f[3] = src;
            f[4] = code;
            Array.Copy(data, 0, f, 5, data.Length);
            f[5 + len] = Sum(f, 5 + len);
            Array.Resize(ref f, 6 + len);
            send(f);
        }

        static byte Sum(byte[] bytes, int count)
        {
            int sum = 0;
            for (int i = 0; i < count; i++) sum += bytes[i];
            return (byte)sum;
        }
    }
}
