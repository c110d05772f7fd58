#!/usr/bin/env bash
# Builds the program if needed and starts it under Mono: Windows paths through MONO_IOMAP, the
# Windows DLL stand-in preloaded, and the licence record, in its unregistered state, put where the
# registration check reads it (Environment.SystemDirectory is "" under Mono, so it is
# /stech202.dll) when none is there.
set -e
cd "$(dirname "$0")"
dotnet build -v q -nologo Main/src/App.vbproj >/dev/null
[ -f /stech202.dll ] || cp Main/src/Setup/stech202.dll /stech202.dll
# The Windows programs the launch menu starts get stand-ins (stubs/win32): Control Panel on the
# PATH, Internet Explorer where the menu looks for it.
[ -f "/Internet Explorer/IEXPLORE.EXE" ] || install -D stubs/win32/IEXPLORE.EXE "/Internet Explorer/IEXPLORE.EXE"
export PATH="$PATH:$PWD/stubs/win32"
cd Main/src/bin/Debug
MONO_IOMAP=all LD_PRELOAD="$PWD/libwin32.so" exec mono App.exe "$@"
