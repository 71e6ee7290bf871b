using System;
using System.Runtime.InteropServices;

namespace Emulator {

    // A C runtime FILE; the emulator only holds pointers to it.
    public struct _iobuf { }

    // The emulator's C runtime calls. Mono's configuration maps msvcrt.dll to the platform's libc.
    public static unsafe class CRuntime {

        const int EOF = -1;

        [DllImport("msvcrt.dll")]
        public static extern _iobuf* fopen(IntPtr filename, string mode);

        [DllImport("msvcrt.dll", EntryPoint = "fclose")]
        static extern int crt_fclose(_iobuf* stream);

        // A null stream answers EOF, as the Windows C runtime does.
        public static int fclose(_iobuf* stream) {
            return stream == null ? EOF : crt_fclose(stream);
        }
    }
}
