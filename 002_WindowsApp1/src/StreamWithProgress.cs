using System;
using System.IO;

namespace WindowsApp1
{
    /// <summary>
    /// A read-only view of another stream that reports the byte count of each block read to
    /// readProgress; writeProgress, the write side, is kept for the callers' signature.
    /// </summary>
    internal class StreamWithProgress : Stream
    {
        private readonly Stream _stream;
        private readonly IProgress<int> _readProgress;

        public StreamWithProgress(Stream stream, IProgress<int> readProgress, IProgress<int> writeProgress)
        {
            _stream = stream;
            _readProgress = readProgress;
        }

        public override int Read(byte[] buffer, int offset, int count)
        {
            int read = _stream.Read(buffer, offset, count);
            if (read > 0)
                _readProgress?.Report(read);
            return read;
        }

        public override bool CanRead => true;
        public override bool CanSeek => false;
        public override bool CanWrite => false;
        public override long Length => _stream.Length;

        public override long Position
        {
            get => _stream.Position;
            set => throw new NotSupportedException();
        }

        public override void Flush() { }
        public override long Seek(long offset, SeekOrigin origin) => throw new NotSupportedException();
        public override void SetLength(long value) => throw new NotSupportedException();
        public override void Write(byte[] buffer, int offset, int count) => throw new NotSupportedException();
    }
}
