#!/usr/bin/env python3
"""Writes, for each form class of a part that calls resources.GetObject("key"), the .resx beside its files
with every key pointing at a blank placeholder (resources/blank.png, resources/blank.ico).
Run from the project's root: python3 .ci/gen_resx.py"""
import glob, os, re
from collections import defaultdict

HEAD = '''<?xml version="1.0" encoding="utf-8"?>
<root>
  <resheader name="resmimetype"><value>text/microsoft-resx</value></resheader>
  <resheader name="version"><value>2.0</value></resheader>
  <resheader name="reader"><value>System.Resources.ResXResourceReader, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
  <resheader name="writer"><value>System.Resources.ResXResourceWriter, System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089</value></resheader>
  <assembly alias="System.Windows.Forms" name="System.Windows.Forms, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089" />
'''
ENTRY = '''  <data name="{key}" type="System.Resources.ResXFileRef, System.Windows.Forms">
    <value>../../resources/{file};{type}, System.Drawing, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a</value>
  </data>
'''
for src in sorted(glob.glob("[0-9][0-9][0-9]_*/src")):
    keys = defaultdict(set)
    for f in glob.glob(os.path.join(src, "**", "*.vb"), recursive=True):
        if "/obj/" in f or "/bin/" in f:
            continue
        text = open(f, encoding="utf-8-sig", errors="replace").read()
        found = re.findall(r'resources\.GetObject\("([^"]+)"\)', text)
        if not found:
            continue
        m = re.search(r'^\s*(?:Partial\s+)?(?:Public\s+|Friend\s+)?(?:Partial\s+)?Class\s+(\w+)', text, re.M | re.I)
        if m:
            keys[m.group(1)].update(found)
    for cls, ks in keys.items():
        out = HEAD
        for k in sorted(ks):
            icon = k.endswith(".Icon") or k == "$this.Icon"
            out += ENTRY.format(key=k, file="blank.ico" if icon else "blank.png",
                                type="System.Drawing.Icon" if icon else "System.Drawing.Bitmap")
        out += "</root>\n"
        open(os.path.join(src, cls + ".resx"), "w", encoding="utf-8").write(out)
