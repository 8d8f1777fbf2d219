// Stand-in for SAPI's SpFileStream (SpeechLib), not the vendor's code: a WAV file that SpVoice
// "speaks" into. As the stand-in voice has no synthesiser, what it writes is silence as long as the
// words would take, in the format chosen.
namespace SpeechLib
{
    using System;
    using System.IO;

    public enum SpeechStreamFileMode
    {
        SSFMOpenForRead = 0,
        SSFMOpenReadWrite = 1,
        SSFMCreate = 2,
        SSFMCreateForWrite = 3
    }

    public class SpAudioFormat
    {
        public SpeechAudioFormatType Type { get; set; } = SpeechAudioFormatType.SAFT22kHz16BitMono;
    }

    public class SpFileStream
    {
        private static readonly int[] Rates = { 8000, 11025, 12000, 16000, 22050, 24000, 32000, 44100, 48000 };
        private FileStream file;
        private long samples;

        public SpAudioFormat Format { get; set; } = new SpAudioFormat();

        public void Open(string FileName, SpeechStreamFileMode FileMode = SpeechStreamFileMode.SSFMOpenForRead, bool DoEvents = false)
        {
            file = new FileStream(FileName, System.IO.FileMode.Create, FileAccess.Write);
            file.Write(new byte[44], 0, 44);
        }

        // Silence for the given number of words, about a third of a second each.
        internal void WriteWords(int words)
        {
            int count = (int)(Rate * 0.3) * words * BlockAlign;
            file.Write(new byte[count], 0, count);
            samples += count / BlockAlign;
        }

        public void Close()
        {
            int data = (int)(samples * BlockAlign);
            var header = new BinaryWriter(file);
            file.Position = 0;
            header.Write(new[] { 'R', 'I', 'F', 'F' });
            header.Write(36 + data);
            header.Write(new[] { 'W', 'A', 'V', 'E', 'f', 'm', 't', ' ' });
            header.Write(16);
            header.Write((short)1);
            header.Write((short)Channels);
            header.Write(Rate);
            header.Write(Rate * BlockAlign);
            header.Write((short)BlockAlign);
            header.Write((short)(Bits));
            header.Write(new[] { 'd', 'a', 't', 'a' });
            header.Write(data);
            header.Flush();
            file.Close();
        }

        private int Kind
        {
            get { return Math.Max(0, (int)Format.Type - 4); }
        }

        private int Rate
        {
            get { return Rates[Math.Min(Kind / 4, Rates.Length - 1)]; }
        }

        private int Channels
        {
            get { return Kind % 2 + 1; }
        }

        private int Bits
        {
            get { return Kind % 4 < 2 ? 8 : 16; }
        }

        private int BlockAlign
        {
            get { return Channels * Bits / 8; }
        }
    }
}
