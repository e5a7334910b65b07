#!/usr/bin/env python3
"""Writes the site assembly's Win32 resource file: one resource of type and id 101 holding spaces,
as long as the largest offset+size that a generated class reads with
CreateResourceBasedLiteralControl. The literal markup was not shipped: this is a blank placeholder
that lets Mono's TemplateControl.ReadStringResource find the resource."""
import re, struct, sys, pathlib

root = pathlib.Path(sys.argv[1])
out = pathlib.Path(sys.argv[2])
size = 16
for f in root.rglob('*.cs'):
    if '/obj/' in str(f) or '/Web/' in str(f):
        continue
    for m in re.finditer(r'CreateResourceBasedLiteralControl\(\s*(\d+)\s*,\s*(\d+)', f.read_text(errors='replace')):
        size = max(size, int(m.group(1)) + int(m.group(2)))

def entry(type_id, name_id, data):
    header = struct.pack('<HHHH', 0xFFFF, type_id, 0xFFFF, name_id) + struct.pack('<IHHII', 0, 0x30, 0, 0, 0)
    blob = struct.pack('<II', len(data), 8 + len(header)) + header + data
    return blob + b'\0' * (-len(blob) % 4)

data = entry(0, 0, b'') + entry(101, 101, b' ' * size)
if not out.exists() or out.read_bytes() != data:
    out.write_bytes(data)
print(f'string resource: {size} bytes')
