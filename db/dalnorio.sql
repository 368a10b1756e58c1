-- Dalnorio access-control database of 021 (host/db/user/pwd from settings ST3(159..162)).
CREATE DATABASE IF NOT EXISTS dalnorio;
USE dalnorio;
CREATE TABLE IF NOT EXISTS `cards` (
  `cd_card` VARCHAR(255) NULL DEFAULT '',
  `cd_neutral` INT NOT NULL DEFAULT 0,
  `cd_customers_id` INT NOT NULL DEFAULT 0,
  `cd_superkey` INT NOT NULL DEFAULT 0,
  `cd_cardhex` VARCHAR(191) NOT NULL DEFAULT '',
  `cd_zone` INT NOT NULL DEFAULT 0,
  `cd_active` INT NOT NULL DEFAULT 0,
  `cd_noantipassback` INT NOT NULL DEFAULT 0,
  `cd_reservations_id` INT NOT NULL DEFAULT 0,
  `cd_recordstatus` INT NOT NULL DEFAULT 0,
  `cd_zoneinfo` VARCHAR(255) NULL DEFAULT '',
  `cd_status` INT NOT NULL DEFAULT 0,
  `cd_lastchangeon` DATETIME NULL,
  PRIMARY KEY (`cd_cardhex`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `events` (
  `ev_id` INT NOT NULL AUTO_INCREMENT,
  `ev_customers_id` INT NOT NULL DEFAULT 0,
  `ev_reservations_id` INT NOT NULL DEFAULT 0,
  `ev_cardhex` VARCHAR(255) NULL DEFAULT '',
  `ev_action_id` INT NOT NULL DEFAULT 0,
  `ev_additionalinformation` VARCHAR(255) NULL DEFAULT '',
  `ev_createdon` DATETIME NULL,
  `ev_type` INT NOT NULL DEFAULT 0,
  `ev_zone` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`ev_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `parameters` (
  `pm_id` INT NOT NULL AUTO_INCREMENT,
  `pm_key` VARCHAR(255) NULL DEFAULT '',
  `pm_type` INT NOT NULL DEFAULT 0,
  `pm_value1` VARCHAR(255) NULL DEFAULT '',
  `pm_value2` VARCHAR(255) NULL DEFAULT '',
  PRIMARY KEY (`pm_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `customers` (
  `cu_id` INT NOT NULL DEFAULT 0,
  `cu_zone1` INT NOT NULL DEFAULT 0,
  `cu_firstname` VARCHAR(255) NULL DEFAULT '',
  `cu_zone2` INT NOT NULL DEFAULT 0,
  `cu_lastname` VARCHAR(255) NULL DEFAULT '',
  `cu_zone3` INT NOT NULL DEFAULT 0,
  `cu_recordstatus` INT NOT NULL DEFAULT 0,
  PRIMARY KEY (`cu_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `reservations` (
  `res_id` INT NOT NULL DEFAULT 0,
  `res_recordstatus` INT NOT NULL DEFAULT 0,
  `res_customers_id` INT NOT NULL DEFAULT 0,
  `res_startdate` DATETIME NULL,
  `res_enddate` DATETIME NULL,
  PRIMARY KEY (`res_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `status` (
  `st_value` VARCHAR(255) NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS `actions` (
  `ac_description` VARCHAR(255) NULL DEFAULT '',
  `ac_id` INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (`ac_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
