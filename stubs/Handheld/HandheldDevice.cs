// Stand-in for the handheld: the device's side of the desktop sync's packet protocol (see 002's SyncServer), over any stream.
using System;
using System.IO;
using System.Text;

namespace Handheld
{
    /// <summary>
    /// Asks the desktop for a resource (download) or hands it one (upload), as the handheld does.
    /// Frame: UInt16 LE body length + body; body[0] is the packet type.
    /// </summary>
    public class HandheldDevice : IDisposable
    {
        private const byte Ack = 0, Nak = 1, StartDownloadToDevice = 2, StartDownloadToDeviceResponse = 3,
            StartUploadFromDevice = 4, StartUploadFromDeviceResponse = 5, DataBlock = 6, Retransmit = 7;

        private static readonly Encoding Utf8 = new UTF8Encoding(false);
        private Stream _stream;

        public HandheldDevice(Stream stream)
        {
            _stream = stream;
        }

        /// <summary>Bytes per data block the device sends.</summary>
        public int DataBlockSize { get; set; } = 1024;

        /// <summary>How long the device waits for the desktop's next packet, in milliseconds.</summary>
        public int Timeout { get; set; } = 30000;

        /// <summary>Blocks the device sent again because the desktop asked for a retransmit.</summary>
        public int RetransmitCount { get; private set; }

        /// <summary>Sends a request for a resource and returns the desktop's answer.</summary>
        public byte[] Download(string resourceName, byte[] request) =>
            Exchange(StartDownloadToDevice, StartDownloadToDeviceResponse, resourceName, request);

        /// <summary>Submits data under a resource name and returns the desktop's answer.</summary>
        public byte[] Upload(string resourceName, byte[] data) =>
            Exchange(StartUploadFromDevice, StartUploadFromDeviceResponse, resourceName, data);

        private byte[] Exchange(byte startType, byte responseType, string resourceName, byte[] data)
        {
            byte[] name = Utf8.GetBytes(resourceName);
            var start = new byte[5 + name.Length];
            start[0] = startType;
            BitConverter.GetBytes((uint)data.Length).CopyTo(start, 1);
            name.CopyTo(start, 5);
            WriteFrame(start);
            Expect(ReadFrame(), Ack, "the request");

            for (int sent = 0; sent < data.Length;)
            {
                int length = Math.Min(DataBlockSize, data.Length - sent);
                var block = new byte[3 + length];
                block[0] = DataBlock;
                BitConverter.GetBytes((ushort)length).CopyTo(block, 1);
                Array.Copy(data, sent, block, 3, length);
                WriteFrame(block);
                byte[] answer = ReadFrame();
                if (answer[0] == Retransmit) { RetransmitCount++; continue; }
                Expect(answer, Ack, "a data block");
                sent += length;
            }

            byte[] response = ReadFrame();
            Expect(response, responseType, "the data");
            var result = new byte[BitConverter.ToUInt32(response, 1)];
            WriteFrame(new[] { Ack });

            for (int received = 0; received < result.Length;)
            {
                byte[] block = ReadFrame();
                Expect(block, DataBlock, "the answer");
                int length = BitConverter.ToUInt16(block, 1);
                if (length > result.Length - received)
                    throw new IOException("The desktop sent more data than it announced.");
                Array.Copy(block, 3, result, received, length);
                received += length;
                WriteFrame(new[] { Ack });
            }
            return result;
        }

        private static void Expect(byte[] packet, byte type, string what)
        {
            if (packet[0] == type) return;
            if (packet[0] == Nak) throw new IOException("The desktop refused " + what + " (Nak).");
            throw new IOException("Unexpected packet type " + packet[0] + " after " + what + ".");
        }

        private void WriteFrame(byte[] body)
        {
            var frame = new byte[2 + body.Length];
            BitConverter.GetBytes((ushort)body.Length).CopyTo(frame, 0);
            body.CopyTo(frame, 2);
            _stream.Write(frame, 0, frame.Length);
            _stream.Flush();
        }

        private byte[] ReadFrame()
        {
            _stream.ReadTimeout = Timeout;
            byte[] prefix = ReadExactly(2);
            return ReadExactly(BitConverter.ToUInt16(prefix, 0));
        }

        private byte[] ReadExactly(int count)
        {
            var buffer = new byte[count];
            for (int offset = 0; offset < count;)
            {
                int read = _stream.Read(buffer, offset, count - offset);
                if (read == 0) throw new EndOfStreamException("The desktop closed the connection.");
                offset += read;
            }
            return buffer;
        }

        /// <summary>Hangs up: the desktop sees the end of the stream.</summary>
        public void Dispose()
        {
            _stream?.Dispose();
            _stream = null;
        }
    }
}
