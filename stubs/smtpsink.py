#!/usr/bin/env python3
"""Stand-in for the mail server frmMailer sends through (the SMTP host and port in the program's
TQDefilerNET.exe.config, system.net/mailSettings): an SMTP sink on 127.0.0.1 that writes each
message it receives to a file of its own in FOLDER.
Usage: smtpsink.py PORT FOLDER"""
import os
import socketserver
import sys
import time


class Session(socketserver.StreamRequestHandler):
    def reply(self, line):
        self.wfile.write(line.encode("ascii") + b"\r\n")

    def handle(self):
        self.reply("220 localhost SMTP sink ready")
        sender, rcpts = None, []
        while True:
            line = self.rfile.readline()
            if not line:
                return
            verb, _, arg = line.decode("latin-1").rstrip("\r\n").partition(" ")
            verb = verb.upper()
            if verb in ("EHLO", "HELO"):
                sender, rcpts = None, []
                self.reply("250 localhost")
            elif verb == "MAIL" and arg.upper().startswith("FROM:"):
                sender, rcpts = arg[5:].strip(), []
                self.reply("250 OK")
            elif verb == "RCPT" and arg.upper().startswith("TO:"):
                if sender is None:
                    self.reply("503 MAIL first")
                else:
                    rcpts.append(arg[3:].strip())
                    self.reply("250 OK")
            elif verb == "DATA":
                if not rcpts:
                    self.reply("503 RCPT first")
                    continue
                self.reply("354 End data with <CR><LF>.<CR><LF>")
                data = []
                while True:
                    line = self.rfile.readline()
                    if not line or line.rstrip(b"\r\n") == b".":
                        break
                    data.append(line[1:] if line.startswith(b".") else line)
                if not line:
                    return
                name = self.server.save(sender, rcpts, b"".join(data))
                sender, rcpts = None, []
                self.reply("250 OK queued as " + name)
            elif verb == "RSET":
                sender, rcpts = None, []
                self.reply("250 OK")
            elif verb == "NOOP":
                self.reply("250 OK")
            elif verb == "QUIT":
                self.reply("221 Bye")
                return
            else:
                self.reply("502 Command not implemented")


class Sink(socketserver.ThreadingTCPServer):
    allow_reuse_address = True
    daemon_threads = True
    count = 0

    def save(self, sender, rcpts, message):
        Sink.count += 1
        name = "%d-%d.eml" % (time.time_ns(), Sink.count)
        path = os.path.join(self.folder, name)
        envelope = "X-Envelope-From: %s\r\nX-Envelope-To: %s\r\n" % (sender, ", ".join(rcpts))
        with open(path + ".tmp", "wb") as f:
            f.write(envelope.encode("latin-1") + message)
        os.replace(path + ".tmp", path)
        return name


if __name__ == "__main__":
    port, folder = int(sys.argv[1]), sys.argv[2]
    os.makedirs(folder, exist_ok=True)
    server = Sink(("127.0.0.1", port), Session)
    server.folder = folder
    server.serve_forever()
