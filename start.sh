#!/usr/bin/env bash
# Starts the pedigree program on an optional pedigree file:  ./start.sh [file [M]]
# The program runs in its own build folder (its working files live there) and takes a name that
# holds a backslash as given, so the file goes to it as an absolute path written with backslashes.
here=$(cd "$(dirname "$0")" && pwd)
if [ -n "$1" ]; then
  file=$(realpath -e "$1") || exit 1
  set -- "${file//\//\\}" "${@:2}"
fi
cd "$here/src/bin/Debug/net48" || exit 1
PATH="$here/stubs:$PATH" MONO_IOMAP=all exec mono App.exe "$@"
