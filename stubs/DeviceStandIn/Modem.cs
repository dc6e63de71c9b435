// Stand-in for the Hayes modems between the program and the genset controller: the program's modem on its serial
// line and the station's modem in front of the device, which answers every call.
using System;
using System.Text;

namespace DeviceStandIn
{
    /// <summary>
    /// Until an AT command comes the line goes straight to the device, as on a cable. Commands (AT... CR, echoed until
    /// ATE0) answer OK; ATD with a number answers CONNECT 9600 two seconds later and puts the device on the line, ATD
    /// without one NO CARRIER; ATH hangs up. In a call, +++ after a second's silence goes back to commands (OK).
    /// From RingAt on, while idle in commands, the device raises its emergency stop and calls: RING every 2 seconds
    /// until ATA answers (CONNECT 9600 two seconds later, the device on the line); ATA unrung gives NO CARRIER.
    /// </summary>
    public class Modem
    {
        readonly Device device;
        readonly Action<byte[]> send;
        readonly StringBuilder line = new StringBuilder();
        bool echo = true, command, call;
        int plus;
        DateTime last, connectAt = DateTime.MaxValue;
        public DateTime RingAt = DateTime.MaxValue;

        public Modem(Device device, Action<byte[]> send)
        {
            this.device = device;
            this.send = send;
        }

        /// <summary>Takes one byte from the program: to the device while it is on the line, else to the modem.</summary>
        public void Take(byte b)
        {
            lock (this)
            {
                char c = (char)b;
                bool guard = DateTime.Now - last > TimeSpan.FromSeconds(1);
                last = DateTime.Now;
                if (!command)
                {
                    plus = c == '+' && (plus > 0 || guard) ? plus + 1 : 0;
                    if (call && plus == 3)
                    {
                        command = true;
                        plus = 0;
                        Reply("OK");
                        return;
                    }
                    device.Take(b);
                    if (call) return;
                }
                else if (echo) send(new[] { b });
                if (c == '\r' && line.Length > 1) Run(line.ToString().ToUpperInvariant().Replace(" ", ""));
                if (c != '\r' && (line.Length > 0 || c == 'A' || c == 'a')) line.Append(c);
                if (c == '\r' || line.Length > 1 && char.ToUpperInvariant(line[1]) != 'T' || line.Length > 64) line.Clear();
            }
        }

        void Run(string cmd)
        {
            Console.WriteLine("{0:HH:mm:ss} {1}", DateTime.Now, cmd);
            command = true;
            if (cmd.StartsWith("ATD") || cmd == "ATA")
            {
                if (cmd == "ATA" ? device.EmergencyStop && RingAt < DateTime.MaxValue : cmd.Substring(3).TrimStart('T', 'P').Length > 0)
                    connectAt = DateTime.Now.AddSeconds(2);
                else Reply("NO CARRIER");
                if (cmd == "ATA") RingAt = DateTime.MaxValue;
                return;
            }
            if (cmd.StartsWith("ATE")) echo = cmd != "ATE0";
            if (cmd.StartsWith("ATH"))
            {
                call = false;
                connectAt = DateTime.MaxValue;
            }
            Reply("OK");
        }

        /// <summary>Each second: a dialled or answered call connects when its time comes; the device sends its values while on the line.</summary>
        public void Tick()
        {
            lock (this)
            {
                if (command && !call && DateTime.Now >= RingAt)
                {
                    device.EmergencyStop = true;
                    RingAt = DateTime.Now.AddSeconds(2);
                    Reply("RING");
                }
                if (DateTime.Now >= connectAt)
                {
                    connectAt = DateTime.MaxValue;
                    command = false;
                    call = true;
                    Reply("CONNECT 9600");
                }
                if (!command) device.SendLiveValues();
            }
        }

        void Reply(string text)
        {
            send(Encoding.ASCII.GetBytes("\r\n" + text + "\r\n"));
        }
    }
}
