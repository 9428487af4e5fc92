#!/usr/bin/env python3
"""Makes the page's Win32 string resource (.res) from its markup source file.

The compiled page class ASP.ns_incidententry_aspx reads all of its static markup from a
Win32 resource of its own assembly (ReadStringResource), then writes byte ranges of it
(CreateResourceBasedLiteralControl / WriteUTF8ResourceString with an offset and a size).
This script turns the markup source (see NS/IncidentEntry.markup for the format) into a
32-bit .res file holding that resource, for <Win32Resource> in App.vbproj.

Markup source format:
  * Lines before the first slice that are empty or start with '#' are comments.
  * A slice starts with a marker line:  @@ <offset> <size> [free text]
    The slice's text is every line after the marker up to the next marker (or the end of
    the file). The line break just before the next marker is not part of the slice, so a
    slice can end in the middle of a line; leave an empty line to end it with a line break.
  * Line breaks in a slice are written as CR LF, like the page's other literals.
  * Each slice is written as exactly <size> bytes: its text, then spaces up to <size>. Put
    {{pad}} in the text to have the spaces written there instead of at the end (needed when
    a slice ends inside a script string that the page class completes).
  * Slices must tile the resource: the first starts at 0 and each next one starts where the
    previous one ends. The text must be ASCII (the page class passes fAsciiOnly = True).

Errors are printed in the form "file(line): error PMnnn: message", which MSBuild's Exec task
reports as build errors; the exit code is then 3 and no .res is written.
"""

import argparse
import os
import re
import struct
import sys
import tempfile

PAD_TOKEN = "{{pad}}"
MARKER = re.compile(r"^@@ (\d+) (\d+)(?:\s.*)?$")
CALL = re.compile(
    r"\b(?:CreateResourceBasedLiteralControl\(\s*|WriteUTF8ResourceString\(\s*[A-Za-z_]\w*\s*,\s*)"
    r"(\d+)\s*,\s*(\d+)\s*,")


class Slice:
    def __init__(self, offset, size, line):
        self.offset = offset
        self.size = size
        self.line = line          # line number of the marker
        self.lines = []           # text lines of the slice

    def text(self):
        return "\r\n".join(self.lines)


def error(errors, path, line, code, message):
    where = "%s(%d)" % (path, line) if line else path
    errors.append("%s: error %s: %s" % (where, code, message))


def parse(path, errors):
    with open(path, "r", encoding="utf-8-sig", newline="") as f:
        content = f.read()
    lines = re.split(r"\r\n|\n|\r", content)
    if lines and lines[-1] == "":
        lines.pop()               # the file's final line break ends the last slice's last line
    slices = []
    for number, line in enumerate(lines, 1):
        m = MARKER.match(line)
        if m:
            slices.append(Slice(int(m.group(1)), int(m.group(2)), number))
        elif line.startswith("@@"):
            error(errors, path, number, "PM001",
                  "bad slice marker %r; expected '@@ <offset> <size> [comment]'" % line)
        elif slices:
            slices[-1].lines.append(line)
        elif line.strip() and not line.startswith("#"):
            error(errors, path, number, "PM002",
                  "text before the first slice marker (only '#' comments may come first)")
    if not slices:
        error(errors, path, 0, "PM003", "no slice markers ('@@ <offset> <size>') found")
    return slices


def build(path, slices, expected_size, errors):
    data = bytearray()
    for s in slices:
        if s.offset != len(data):
            if s.offset > len(data):
                problem = "leaves a gap of %d bytes after the previous slice" % (s.offset - len(data))
            else:
                problem = "overlaps the previous slice by %d bytes" % (len(data) - s.offset)
            error(errors, path, s.line, "PM004",
                  "slice @@ %d %d does not tile: it should start at %d (%s)"
                  % (s.offset, s.size, len(data), problem))
        text = s.text()
        for i, line in enumerate(s.lines):
            bad = [c for c in line if ord(c) > 127]
            if bad:
                error(errors, path, s.line + 1 + i, "PM005",
                      "slice @@ %d %d has a non-ASCII character %r; the page class reads its"
                      " slices as ASCII (use an HTML entity such as &#%d; instead)"
                      % (s.offset, s.size, bad[0], ord(bad[0])))
        if text.count(PAD_TOKEN) > 1:
            error(errors, path, s.line, "PM006",
                  "slice @@ %d %d has %s more than once" % (s.offset, s.size, PAD_TOKEN))
        encoded = text.replace(PAD_TOKEN, "").encode("utf-8")
        if len(encoded) > s.size:
            error(errors, path, s.line, "PM007",
                  "slice @@ %d %d is too long: its text is %d bytes (line breaks count as CR LF),"
                  " %d more than its size" % (s.offset, s.size, len(encoded), len(encoded) - s.size))
            chunk = encoded[:s.size]
        else:
            spaces = " " * (s.size - len(encoded))
            if PAD_TOKEN in text:
                chunk = text.replace(PAD_TOKEN, spaces, 1).encode("utf-8")
            else:
                chunk = encoded + spaces.encode("ascii")
        data += chunk
        data += b" " * (s.size - len(chunk))   # keeps later offsets right after an error
    if expected_size is not None and len(data) != expected_size:
        error(errors, path, slices[-1].line if slices else 0, "PM008",
              "the slices end at byte %d, but the page class reads the resource up to byte %d"
              % (len(data), expected_size))
    return bytes(data)


def check_call_sites(path, slices, sources, errors):
    """Every (offset, size) the page class reads must be a slice, and every slice must be read."""
    wanted = {}
    for source in sources:
        with open(source, "r", encoding="utf-8-sig") as f:
            for number, line in enumerate(f, 1):
                for m in CALL.finditer(line):
                    wanted.setdefault((int(m.group(1)), int(m.group(2))), []).append((source, number))
    have = {(s.offset, s.size): s for s in slices}
    for key, places in sorted(wanted.items()):
        if key not in have:
            source, number = places[0]
            error(errors, source, number, "PM009",
                  "the page class reads resource bytes %d (size %d), which no slice of %s covers"
                  % (key[0], key[1], os.path.basename(path)))
    for key, s in sorted(have.items()):
        if key not in wanted:
            error(errors, path, s.line, "PM010",
                  "slice @@ %d %d is not read by any call in the page class sources" % key)


def res_entry(type_id, name_id, data, memory_flags=0x0030, language=0):
    # RESOURCEHEADER: DataSize, HeaderSize, TYPE (0xFFFF + id), NAME (0xFFFF + id),
    # DataVersion, MemoryFlags, LanguageId, Version, Characteristics; data padded to a DWORD.
    header = struct.pack("<II HH HH IHHII", len(data), 32, 0xFFFF, type_id, 0xFFFF, name_id,
                         0, memory_flags, language, 0, 0)
    assert len(header) == 32
    return header + data + b"\0" * (-len(data) % 4)


def make_res(type_id, name_id, data):
    # A 32-bit .res file starts with an empty entry (type 0, name 0, no data), which marks it as
    # 32-bit rather than 16-bit.
    return res_entry(0, 0, b"", memory_flags=0) + res_entry(type_id, name_id, data)


def main():
    parser = argparse.ArgumentParser(description=__doc__.splitlines()[0])
    parser.add_argument("--markup", required=True, help="the markup source file")
    parser.add_argument("--out", required=True, help="the .res file to write")
    parser.add_argument("--type", default="0xEBB", help="numeric resource type (default 0xEBB)")
    parser.add_argument("--name", default="101", help="numeric resource name (default 101)")
    parser.add_argument("--expected-size", type=int, help="total size the page class reads")
    parser.add_argument("--call-sites", nargs="*", default=[],
                        help="page class sources whose resource calls must match the slices")
    args = parser.parse_args()

    errors = []
    slices = parse(args.markup, errors)
    data = build(args.markup, slices, args.expected_size, errors)
    if args.call_sites:
        check_call_sites(args.markup, slices, args.call_sites, errors)
    if errors:
        for e in errors:
            print(e)
        return 3

    res = make_res(int(args.type, 0), int(args.name, 0), data)
    out_dir = os.path.dirname(os.path.abspath(args.out))
    os.makedirs(out_dir, exist_ok=True)
    fd, temp = tempfile.mkstemp(dir=out_dir, prefix=".markup-", suffix=".tmp")
    try:
        with os.fdopen(fd, "wb") as f:
            f.write(res)
        umask = os.umask(0)
        os.umask(umask)
        os.chmod(temp, 0o666 & ~umask)   # mkstemp makes the file private; give it the usual mode
        os.replace(temp, args.out)
    except BaseException:
        if os.path.exists(temp):
            os.remove(temp)
        raise
    print("%s: %d slices, %d bytes of markup -> %s (%d bytes)"
          % (os.path.basename(args.markup), len(slices), len(data), args.out, len(res)))
    return 0


if __name__ == "__main__":
    sys.exit(main())
