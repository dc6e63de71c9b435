// Stand-in for the genset controller on the program's serial line: opens the device end of the pty pair that
// start.sh makes with socat (the program opens the other end as COM1) and lets Device answer on it, through Modem
// when the program dials.
// Usage: DeviceStandIn <device end of the line> [file keeping the program image and EEPROM] [--ring SECONDS]
// (--ring: the device calls the program SECONDS after the start, see Modem)
using System;
using System.IO;
using System.Threading;

namespace DeviceStandIn
{
    static class Program
    {
        static FileStream output;

        /// <summary>Sends bytes on the line; the receive loop and the live-value timer both send.</summary>
        static void Write(byte[] bytes)
        {
            lock (output)
            {
                output.Write(bytes, 0, bytes.Length);
                output.Flush();
            }
        }

        static void Main(string[] args)
        {
            output = new FileStream(args[0], FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1);
            int ring = Array.IndexOf(args, "--ring");
            var modem = new Modem(new Device(args.Length > 1 && ring != 1 ? args[1] : null, Write), Write);
            if (ring > 0) modem.RingAt = DateTime.Now.AddSeconds(double.Parse(args[ring + 1]));
            using (new Timer(_ => modem.Tick(), null, 1000, 1000))
            using (var input = new FileStream(args[0], FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1))
            {
                var buffer = new byte[256];
                for (int n; (n = input.Read(buffer, 0, buffer.Length)) > 0;)
                    for (int i = 0; i < n; i++)
                        modem.Take(buffer[i]);
            }
        }
    }
}
