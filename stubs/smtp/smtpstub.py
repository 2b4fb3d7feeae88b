#!/usr/bin/env python3
"""Stand-in for the support mail server: a small SMTP receiver (HELO/EHLO, MAIL, RCPT, DATA, RSET,
NOOP, QUIT) that stores each message it gets as a file in a folder instead of delivering it.

    python3 stubs/smtp/smtpstub.py FOLDER [PORT]

Listens on 127.0.0.1 (PORT 0 or none = a free port) and prints "port N" once it is listening."""
import os
import socketserver
import sys
import threading

FIRST_LINE = "X-Stand-In: stubs/smtp received this message; it was stored here, not delivered.\r\n"
count = 0
lock = threading.Lock()


class Session(socketserver.StreamRequestHandler):
    def reply(self, text):
        self.wfile.write((text + "\r\n").encode())

    def handle(self):
        mail_from, rcpt = "", []
        self.reply("220 127.0.0.1 stand-in SMTP receiver")
        while True:
            line = self.rfile.readline()
            if not line:
                return
            command = line.decode("utf-8", "replace").strip()
            word = command[:4].upper()
            if word in ("HELO", "EHLO"):
                self.reply("250 127.0.0.1")
            elif word == "MAIL":
                mail_from, rcpt = command[10:].strip(), []
                self.reply("250 OK")
            elif word == "RCPT":
                rcpt.append(command[8:].strip())
                self.reply("250 OK")
            elif word == "DATA":
                self.reply("354 End data with <CR><LF>.<CR><LF>")
                data = []
                while True:
                    d = self.rfile.readline()
                    if not d or d.rstrip(b"\r\n") == b".":
                        break
                    data.append(d[1:] if d.startswith(b"..") else d)
                self.store(mail_from, rcpt, b"".join(data))
                self.reply("250 OK stored")
            elif word == "RSET":
                mail_from, rcpt = "", []
                self.reply("250 OK")
            elif word == "NOOP":
                self.reply("250 OK")
            elif word == "QUIT":
                self.reply("221 Bye")
                return
            else:
                self.reply("502 Command not implemented")

    def store(self, mail_from, rcpt, data):
        global count
        with lock:
            count += 1
            name = os.path.join(self.server.folder, "mail%04d-%d.eml" % (count, os.getpid()))
        with open(name, "wb") as f:
            f.write(FIRST_LINE.encode())
            f.write(("X-Mail-From: %s\r\nX-Rcpt-To: %s\r\n" % (mail_from, ", ".join(rcpt))).encode())
            f.write(data)


def main():
    folder = sys.argv[1]
    port = int(sys.argv[2]) if len(sys.argv) > 2 else 0
    os.makedirs(folder, exist_ok=True)
    socketserver.ThreadingTCPServer.allow_reuse_address = True
    with socketserver.ThreadingTCPServer(("127.0.0.1", port), Session) as server:
        server.daemon_threads = True
        server.folder = folder
        print("port %d" % server.server_address[1], flush=True)
        server.serve_forever()


if __name__ == "__main__":
    main()
