// Stand-in for the engine of the C1Awk ActiveX control (the field splitter behind AxC1Awk).
// Splits L on the characters of FS: a run of separators counts once, leading and trailing
// separators are ignored. F(i) is field i (1-based), F(0) the whole line, past NF an empty string.
using System;
using C1AwkLib;

namespace C1AwkEngine
{
    public class Engine : IC1Awk
    {
        // The program sets FS to " ," & vbTab before it splits; that is also the default here.
        private string fs = " ,\t", line = "";
        private string[] fields = new string[0];

        public string FS { get { return fs; } set { fs = value ?? ""; Split(); } }
        public string L { get { return line; } set { line = value ?? ""; Split(); } }
        public short NF { get { return (short)fields.Length; } }

        public string get_F(short index)
        {
            if (index == 0) return line;
            return index > 0 && index <= fields.Length ? fields[index - 1] : "";
        }

        private void Split()
        {
            fields = fs.Length == 0 ? (line.Length == 0 ? new string[0] : new[] { line })
                : line.Split(fs.ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
        }

        // Not called by the program.
        public void AboutBox() { throw new NotSupportedException(); }
        public short get_FieldAt(short index) { throw new NotSupportedException(); }
        public short get_PosAt(short index) { throw new NotSupportedException(); }
        public double get_Eval(string Expression) { throw new NotSupportedException(); }
    }
}
