#!/usr/bin/env bash
# Part of the message-hub stand-in: points the hub's host names at this machine (a hosts entry), once.
grep -q "messagehub.example" /etc/hosts || echo "127.0.0.1 www.messagehub.example sms.example" >> /etc/hosts
