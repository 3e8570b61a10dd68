#!/usr/bin/env bash
# Stand-in for the computer's network: a network namespace "pingdns" whose only DNS servers are
# loopback addresses, so that PingDNS pings nothing off this machine. Run as root; safe to run again.
# lo and one veth pair (both ends up, so that an adapter reads Up) live inside it, with no route out.
# Use: bash stubs/network.sh && ip netns exec pingdns <command>
set -e
ip netns list | grep -qw pingdns || ip netns add pingdns
ip -n pingdns link show veth0 >/dev/null 2>&1 || ip -n pingdns link add veth0 type veth peer name veth1
for link in lo veth0 veth1; do ip -n pingdns link set "$link" up; done
mkdir -p /etc/netns/pingdns
printf 'nameserver %s\n' 127.0.0.1 'fe80::1%2' 127.0.0.2 > /etc/netns/pingdns/resolv.conf
