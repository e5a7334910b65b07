#!/usr/bin/env python3
"""Joins the generated ASP.* classes of one assembly to their virtual paths, the way a precompiled
updatable site is laid out: one bin/<name>.compiled file per class, and a one-line marker file at
the virtual path where no markup stands there (Mono checks that a registered or master path exists).
Usage: write-compiled.py <Web folder> <bin folder> <assembly name> <file listing the sources>"""
import re, sys, pathlib

web, bindir, assembly, listing = pathlib.Path(sys.argv[1]), pathlib.Path(sys.argv[2]), sys.argv[3], sys.argv[4]
MARK = '<%-- precompiled: served by bin/*.compiled --%>\n'
TYPES = {'.aspx': 3, '.ascx': 3, '.master': 3, '.asax': 8}
sources = [pathlib.Path(l.strip()) for l in open(listing) if l.strip()]
found = {}
for src in sources:
    if src.suffix.lower() not in ('.cs', '.vb'):
        continue
    text = src.read_text(errors='replace')
    namespaces = [(m.start(), m.group(1) or m.group(2)) for m in re.finditer(r'\bnamespace\s+([\w.]+)|\bNamespace\s+([\w.]+)', text)]
    classes = [(m.start(), m.group(1)) for m in re.finditer(
        r'^[ \t]*(?:(?:public|internal|partial|sealed|abstract|Public|Partial|Friend|MustInherit|NotInheritable)\s+)*[cC]lass\s+@?(\w+)', text, re.M)]
    for m in re.finditer(r'AppRelativeVirtualPath\s*=\s*@?"(~/[^"]+)"', text):
        cls = [c for p, c in classes if p < m.start()]
        ns = [n for p, n in namespaces if p < m.start()]
        if cls:
            found[m.group(1)] = (ns[-1] + '.' if ns else '') + cls[-1]
    for m in re.finditer(r'\bClass\s+(\w+)\s*(?:\r?\n\s*)+Inherits\s+System\.Web\.UI\.PageTheme', text):
        ns = [n for p, n in namespaces if p < m.start()]
        found['~/App_Themes/' + m.group(1)] = ((ns[-1] + '.') if ns else 'ASP.').replace('Global.', '') + m.group(1)
    if re.search(r'\bclass\s+global_asax\b', text):
        found['~/global.asax'] = 'ASP.global_asax'
bindir.mkdir(parents=True, exist_ok=True)
markers = set()
ignore = web / '.gitignore'
if ignore.exists():
    markers = {l.strip() for l in ignore.read_text().splitlines() if l.startswith('/')}
for vpath, typename in sorted(found.items()):
    rel = vpath[2:]
    ext = pathlib.PurePosixPath(rel).suffix.lower()
    name = re.sub(r'[^\w.]', '_', rel).lower()
    (bindir / f'{name}.{assembly}.compiled').write_text(
        f'<?xml version="1.0" encoding="utf-8"?>\n<preserve resultType="{TYPES.get(ext, 3)}" virtualPath="/{rel}" '
        f'hash="1" filehash="1" flags="110000" assembly="{assembly}" type="{typename}">\n</preserve>\n')
    target = web / rel
    if not target.exists():
        target.parent.mkdir(parents=True, exist_ok=True)
        target.write_text(MARK)
    if target.is_file() and target.read_text(errors='replace') == MARK:
        markers.add('/' + rel)
if markers:
    ignore.write_text('# Marker files written by build/write-compiled.py (build output)\n' + ''.join(m + '\n' for m in sorted(markers)))
print(f'{assembly}: {len(found)} generated classes joined')
