#!/usr/bin/env bash
# Writes the page class's string resource: the text file $1 as the only entry of a Win32 .res file $2
# (type RCDATA 10, name id 101, language 0), which the compiler embeds through Win32Resource.
set -e
le32() { for shift in 0 8 16 24; do printf "\\$(printf %03o $(( ($1 >> shift) & 255 )))"; done; }
size=$(wc -c < "$1")
{
  # the empty entry that opens every .res file
  le32 0; le32 32; printf '\377\377\000\000\377\377\000\000'; le32 0; le32 0; le32 0; le32 0
  # DataSize, HeaderSize, TYPE, NAME, DataVersion, MemoryFlags (0x30) and LanguageId 0, Version, Characteristics
  le32 "$size"; le32 32; printf '\377\377\012\000\377\377\145\000'; le32 0; printf '\060\000\000\000'; le32 0; le32 0
  cat "$1"
  head -c $(( (4 - size % 4) % 4 )) /dev/zero
} > "$2"
