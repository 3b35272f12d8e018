#!/usr/bin/env bash
# Builds and starts one program of the suite under Mono: ./start.sh CTGCOMP (the name after NNN_).
set -e
cd "$(dirname "$0")"
name="$1"
dir=$(ls -d [0-9][0-9][0-9]_"$name"/src 2>/dev/null | head -1)
[ -n "$dir" ] || { echo "usage: $0 NAME (one of: $(ls -d [0-9]*_* | sed 's/^[0-9]*_//' | tr '\n' ' '))"; exit 2; }
dotnet build "$dir" -nologo -v q >/dev/null
out="$dir/bin/Debug/net48"
# MONO_IOMAP lets the programs' "dir\file" paths work; the stand-ins of stubs/ are built beside the program.
MONO_IOMAP=all LD_LIBRARY_PATH="$out${LD_LIBRARY_PATH:+:$LD_LIBRARY_PATH}" exec mono "$out/${name}_GUI.exe"
