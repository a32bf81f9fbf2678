#!/usr/bin/env python3
"""Wraps the page's string resource text into a Win32 .res file: entry type 0x0EBB, name id 101,
language 0, which the compiled page reads back with ReadStringResource.
Usage: mkres.py <resource text> <output .res> <expected size in bytes>"""
import struct, sys

src, dst, size = sys.argv[1], sys.argv[2], int(sys.argv[3])
data = open(src, 'rb').read()
if len(data) != size:
    sys.exit('%s: %d bytes, the page reads %d' % (src, len(data), size))

def entry(type_id, name_id, body, flags):
    # DataSize, HeaderSize, TYPE and NAME as ordinals, DataVersion, MemoryFlags, LanguageId, Version, Characteristics
    header = struct.pack('<IIHHHHIHHII', len(body), 32, 0xFFFF, type_id, 0xFFFF, name_id, 0, flags, 0, 0, 0)
    return header + body + b'\0' * (-len(body) % 4)

with open(dst, 'wb') as out:
    out.write(entry(0, 0, b'', 0))
    out.write(entry(0x0EBB, 101, data, 0x0030))
