#!/usr/bin/env python3
"""STAND-IN for the hospital's FTP image server, another program.

Hands the work to pyftpdlib (Debian's python3-pyftpdlib): one user with the password of the
hospital settings, a root folder in the checkout, and LIST lines in the MS-DOS style of the server
the page was written for ("12-15-26  08:50PM       1234 name.jpg"), whose fourth field is the name.
Usage: ftpserver.py ROOT PORT USER PASSWORD
"""
import os
import sys
import time

from pyftpdlib.authorizers import DummyAuthorizer
from pyftpdlib.filesystems import AbstractedFS
from pyftpdlib.handlers import FTPHandler
from pyftpdlib.servers import FTPServer


class DosListingFS(AbstractedFS):
    def format_list(self, basedir, listing, ignore_err=True):
        for name in listing:
            path = os.path.join(basedir, name)
            try:
                st = self.lstat(path)
            except OSError:
                if ignore_err:
                    continue
                raise
            stamp = time.strftime("%m-%d-%y  %I:%M%p", time.localtime(st.st_mtime))
            size = "<DIR>" if self.isdir(path) else str(st.st_size)
            yield ("%s %14s %s\r\n" % (stamp, size, name)).encode("utf8", self.cmd_channel.unicode_errors)


def main():
    root, port, user, password = sys.argv[1], int(sys.argv[2]), sys.argv[3], sys.argv[4]
    authorizer = DummyAuthorizer()
    authorizer.add_user(user, password, root, perm="elradfmw")
    handler = FTPHandler
    handler.authorizer = authorizer
    handler.abstracted_fs = DosListingFS
    handler.passive_ports = range(60000, 60100)
    FTPServer(("127.0.0.1", port), handler).serve_forever()


if __name__ == "__main__":
    main()
