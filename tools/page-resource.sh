#!/bin/sh
# Writes the Win32 .res file $2 holding one resource, type 0xEBB and ID 101: the bytes of $1.
# The compiled page reads its literal markup from that resource (see src/App.vbproj).
set -e
size=$(wc -c < "$1")
byte() { printf "\\$(printf %03o $(($1 & 255)))"; }
{
  # An empty first entry, as every .res file has.
  printf '\000\000\000\000\040\000\000\000\377\377\000\000\377\377\000\000'
  head -c 16 /dev/zero
  # The resource's header: data size, header size, type 0xEBB, name 101, then version and flags.
  byte "$size"; byte $((size >> 8)); byte $((size >> 16)); byte $((size >> 24))
  printf '\040\000\000\000\377\377\273\016\377\377\145\000'
  printf '\000\000\000\000\060\000\000\000\000\000\000\000\000\000\000\000'
  cat "$1"
  head -c $(( (4 - size % 4) % 4 )) /dev/zero
} > "$2"
