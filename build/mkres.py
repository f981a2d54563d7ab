#!/usr/bin/env python3
"""Lays the page's string resource out to the offsets the compiled page reads, and writes it
as a Win32 .res file (type 0xEBB, id 101), as the ASP.NET precompiler does.

The source is text: each slice starts with a line '@@@ OFFSET LENGTH'; the lines up to the
next marker are its text, padded here with spaces to LENGTH. Usage: mkres.py SOURCE TOTAL OUT
"""
import struct, sys

source, total, out = sys.argv[1], int(sys.argv[2]), sys.argv[3]
data = bytearray(b" " * total)
slices = open(source, encoding="utf-8").read().split("@@@ ")[1:]
for part in slices:
    head, _, text = part.partition("\n")
    offset, length = (int(n) for n in head.split())
    raw = text.rstrip("\n").encode("utf-8")
    if len(raw) > length or offset + length > total:
        sys.exit(f"{source}: slice {offset} holds {len(raw)} bytes, more than its {length}")
    data[offset:offset + len(raw)] = raw


def entry(rtype, rid, payload, flags):
    header = struct.pack("<IIHHHHIHHII", len(payload), 32, 0xFFFF, rtype, 0xFFFF, rid, 0, flags, 0, 0, 0)
    return header + payload + b"\0" * (-len(payload) % 4)


with open(out, "wb") as f:
    f.write(entry(0, 0, b"", 0))
    f.write(entry(0xEBB, 101, bytes(data), 0x30))
