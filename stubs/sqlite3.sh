#!/bin/sh
# Stand-in for the SQLite shell sqlite3.exe that TreeOptimize runs from the program's folder (the
# build copies this file there under that name). It hands its arguments on to Debian's sqlite3,
# with the Windows path of the database turned into this machine's: the drive letter dropped and
# "\" made "/", as MONO_IOMAP does for the program's own file calls.
db=$(printf '%s' "$1" | sed -e 's/^[A-Za-z]://' -e 's#\\#/#g')
shift
exec sqlite3 "$db" "$@"
